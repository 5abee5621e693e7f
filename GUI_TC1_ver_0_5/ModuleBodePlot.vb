''' <summary>
''' Drives a frequency-response measurement on a worker task. It saves the mode of operation, starts
''' the Test_PID proto-thread task, waits for that thread to report Run, writes the sweep
''' parameters, then polls the drive's state every 500 ms until it leaves Running. On Done it
''' fetches three result channels through ModuleBigData and turns them into frequency, gain in dB
''' and phase in degrees, reporting each step through BodePlotStatus. StopBodePlot sets fsmEvent to
''' end either polling loop early, and both the cancel path and the normal end restore the saved
''' mode and call SetLimitPKT(0).
''' </summary>
Module ModuleBodePlot

    Public Event BodePlotStatus As BodePlotStatusEventHandler
    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    ''' <summary>
    ''' Auto-reset, so one StopBodePlot call releases one WaitOne; it also serves as the 500 ms poll
    ''' delay.
    ''' </summary>
    Private fsmEvent As New Threading.AutoResetEvent(False)
    ''' <summary>
    ''' Set by either big-data handler to release the 20 s wait after the transfer.
    ''' </summary>
    Private bigDataEvent As New Threading.AutoResetEvent(False)
    Private preMotorMode As ModuleMotorControl.ModeOfOperation
    Public Sub StartBodePlotTask(ByVal param As BodePlotParam)
        Dim a = Task.Factory.StartNew(Sub()
                                          startBodePlot(param)
                                      End Sub)
    End Sub
    Private Async Sub startBodePlot(ByVal p As BodePlotParam)
        ' Drops a stop request left over from an earlier run so it cannot cancel this one at once.
        fsmEvent.Reset()
        agent.SetLimitPKT(1)
        ' Saved here so the cancel path and the end of the run can write it back.
        preMotorMode = Await ModuleDataReader.GetValueAsync(ComLib.ODList.Mode_of_operation)
        ModuleProtoThread.ExecuteTask(ModuleProtoThread.PT_Func_List.Test_PID)
        RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 000, .FSM = FSMList.WaitingForChooseLoop, .ErrorCode = ErrList.ATEC_None})

        Dim ptFSM As PT_Sts_List
        ' Polls every 500 ms and leaves once PTHrd_0_FSM reads Run, or when StopBodePlot sets
        ' fsmEvent.
        Do
            ptFSM = Await ModuleDataReader.GetValueAsync(ComLib.ODList.PTHrd_0_FSM)
            If ptFSM = PT_Sts_List.Run Then Exit Do
            If fsmEvent.WaitOne(500) Then
                RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 000, .FSM = FSMList.Cancelled, .ErrorCode = ErrList.ATEC_None})
                agent.Write(ComLib.ODList.Mode_of_operation, preMotorMode, False)
                agent.SetLimitPKT(0)
                Exit Sub
            End If
        Loop

        RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 000, .FSM = FSMList.WaitingForChooseLoop, .ErrorCode = ErrList.ATEC_None})
        writeParams(p)

        ' The polling loop below keeps going only while the drive holds this variable at Running.
        agent.Write(ComLib.ODList.Velocity_Sts_Var, FSMList.Running, False)
        Dim sts As New BodePlotSts
        Do
            sts.FSM = Await ModuleDataReader.GetValueAsync(ComLib.ODList.Velocity_Sts_Var)
            sts.Progress = Await ModuleDataReader.GetValueAsync(ComLib.ODList.Velocity_Err_Var)
            ' sts is reused, so for states other than Fault, Running and Done the previous
            ' ErrorCode is reported again.
            Select Case sts.FSM
                Case FSMList.Fault
                    sts.ErrorCode = Await ModuleDataReader.GetValueAsync(ComLib.ODList.Velocity_CtrlOperation_Var)
                Case FSMList.Running, FSMList.Done
                    sts.ErrorCode = ErrList.ATEC_None
            End Select
            RaiseEvent BodePlotStatus(sts)
            If fsmEvent.WaitOne(500) Then
                sts.FSM = FSMList.Cancelled
                RaiseEvent BodePlotStatus(sts)
                Exit Do
            Else
                ' Any state other than Running ends polling; only Done goes on to fetch data.
                If Not sts.FSM = FSMList.Running Then Exit Do
            End If
        Loop

        If sts.FSM = FSMList.Done Then
            Dim count As UInt16 = Await ModuleDataReader.GetValueAsync(ComLib.ODList.SmplCnt_Var)
            AddHandler ModuleBigData.BigDataProgress, AddressOf BigDataProgressHandler
            AddHandler ModuleBigData.NewBigData, AddressOf NewBigDataHandler

            ' Three channels of count samples each, so count = 200 requests 600 values.
            ModuleBigData.StartGrabBigData(New ModuleBigData.BigDataParam With {.OD_Index = ComLib.ODList.Velocity_CtrlTransferFunVar,
                                                                                .StartIndex = 000,
                                                                                .DataCnt = 003 * count,
                                                                                .ChCnt = 003})
            ' Waits at most 20 s; the handlers are removed and the mode restored whether or not
            ' data arrived.
            bigDataEvent.WaitOne(20000)
            RemoveHandler ModuleBigData.BigDataProgress, AddressOf BigDataProgressHandler
            RemoveHandler ModuleBigData.NewBigData, AddressOf NewBigDataHandler
        End If
        agent.Write(ComLib.ODList.Mode_of_operation, preMotorMode, False)
        agent.SetLimitPKT(0)
    End Sub
    ''' <summary>
    ''' Cancels the proto-thread task, releases whichever polling loop is waiting, and stops any
    ''' running transfer.
    ''' </summary>
    Public Sub StopBodePlot()
        ModuleProtoThread.CancelTask(True)
        fsmEvent.Set()
        ModuleBigData.StopGrabing()
    End Sub
    Private Sub writeParams(ByRef p As BodePlotParam)
        agent.Write(ComLib.ODList.LoopLevel_Mode_Var, p.LoopLevel, False)
        agent.Write(ComLib.ODList.SetPoint_Var, p.SetPoint, False)
        agent.Write(ComLib.ODList.FreqStart_Var, p.FreqStart, False)
        agent.Write(ComLib.ODList.FreqEnd_Var, p.FreqEnd, False)
        agent.Write(ComLib.ODList.SmplCntMax_Var, p.SmplCntMax, False)
    End Sub
    ''' <summary>
    ''' A negative value reports an aborted transfer; otherwise progress is offset by 100, so 40 is
    ''' reported as 140.
    ''' </summary>
    Private Sub BigDataProgressHandler(ByVal val As Integer)
        If val < 0 Then
            bigDataEvent.Set()
            RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 000, .FSM = FSMList.Cancelled})
        Else
            RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 100 + val, .FSM = FSMList.ReceivingData})
        End If
    End Sub
    Private Sub NewBigDataHandler(ByVal d As ModuleBigData.BigData)
        Dim sts As New BodePlotSts
        sts.Progress = 200
        sts.FSM = FSMList.Complete
        sts.Data = New BodePlotData(d.Data(0).Count)
        For ix = 0 To d.Data(0).Count - 1
            sts.Data.Freq(ix) = d.Data(0)(ix)
            ' Channel 1 is a linear magnitude turned into dB, so 10 becomes 20; channel 2 is
            ' radians turned into degrees, so π/2 becomes 90.
            sts.Data.Gain(ix) = 20 * Math.Log10(d.Data(1)(ix))
            sts.Data.Phase(ix) = (d.Data(2)(ix) / Math.PI) * 180
        Next
        RaiseEvent BodePlotStatus(sts)
        bigDataEvent.Set()
    End Sub
    Public Delegate Sub BodePlotStatusEventHandler(ByVal sts As BodePlotSts)
    Public Structure BodePlotParam
        Dim LoopLevel As ModuleAutoTune.LoopLevelMode
        Dim SetPoint, FreqStart, FreqEnd As Single
        Dim SmplCntMax As UInt16
    End Structure

    Public Structure BodePlotSts
        Dim FSM As FSMList
        Dim ErrorCode As ErrList
        Dim Progress As UInt16
        Dim Data As BodePlotData
    End Structure

    Public Structure BodePlotData
        Public Freq(), Gain(), Phase() As Single
        Public Sub New(ByVal size As Integer)
            ReDim Freq(size - 1), Gain(size - 1), Phase(size - 1)
        End Sub
    End Structure
End Module
