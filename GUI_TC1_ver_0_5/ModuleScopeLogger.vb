' Sends the oscilloscope-style logger setup to the device through RS232Agent object-dictionary
' writes, then arms the logger. A 500 ms timer polls the device's logger status, and the replies
' come back through NewData. When the device reports completion, NewData reads the level-table
' pointer and hands the sample fetch to ModuleBigData. Progress goes out through LogSts and the
' finished block through NewLogData. Set_Param must run before Start_Log, and Start_Flag gates
' every handler between ArmLogger and Complete.
Imports System.Timers
Imports ComLib
Imports ComLib.RS232Agent
Imports ComLib.SerialPortAgent
Imports System.Threading

Module ModuleScopeLogger
#Region "Param"
    ''' <summary>
    ''' Indexed by state value: entries 0 to 4 match LOG_FSM, and entries 5 and 6 are only reached
    ''' from BigProgress through Logger_FSM.ReadData and ReadOK.
    ''' </summary>
    Private Logger_Sts As String() = {"Log OFF", "Log Initial", "Waiting Trigger", "Recording", "Log Complete", _
                                   "Receiving Data", "Receiving Data Complete"}

#End Region
#Region "Enumeration"
    Public Enum Logger_FSM
        LogOff = 0
        LogInit = 1
        LogArmed = 2
        LogRecording = 3
        LogComplete = 4
        ReadData = 5
        ReadOK = 6
    End Enum
#End Region
#Region "Structure"
    Public Structure Log_Data
        Dim FSM As ModuleAutoTune.FSMList
        Dim Status As String
        Dim Progress As UShort
    End Structure
    ''' <summary>
    ''' Each TrigLevel element goes to a consecutive object index starting at tc_odch_tr_lvl1, so
    ''' the array length sets how many levels are written.
    ''' </summary>
    Public Structure Log_Param
        Dim ChSrc As ModuleHeartBeat.ChShowList()
        Dim TrigType As ModuleScopeLogH.Trig_Type
        Dim TrigCh As ModuleHeartBeat.ChShowList
        Dim TrigLevel As Single()
        Dim SmplClkDiv As UShort
        Public SmplPretiger As UShort
        Dim SmplCnt As UShort
    End Structure
#End Region
#Region "Dim"
    Dim agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Set by ArmLogger and cleared by Complete; while it is set, Start_Log does nothing, and
    ''' NewData and BigData act only while it is set.
    ''' </summary>
    Dim Start_Flag As Boolean = False
    Dim Auto_Flag As Boolean = False
    Private P As Log_Param
    Private D As Log_Data
    Private WithEvents agentEvent As RS232Agent = Instance
    ''' <summary>
    ''' Its Enabled state also tells NewData whether status is still being polled.
    ''' </summary>
    Private WithEvents fsmTimer As New Timers.Timer With {.Interval = 500}
#End Region
#Region "Event"
    Public Event NewLogData(ByVal BigData As ModuleBigData.BigData)
    Public Event LogSts(ByVal sts As Log_Data)
#End Region
#Region "Export"
    Public Sub Set_Param(ByVal Param As Log_Param)
        P = Param
        agent.Write(ODList.tc_odch_smpl_src_cnt, Param.ChSrc.Count, False)
        ModuleHeartBeat.SetHbChannels(Param.ChSrc)

        agent.Write(ODList.tc_odch_tr_type, Param.TrigType, False)
        ' Any trigger other than NoTrigger also needs a source, its levels and a pretrigger count.
        If Param.TrigType > 0 Then
            agent.Write(ODList.tc_odch_tr_src, ModuleHeartBeat.GetChSrcIdx(Param.TrigCh), False)
            For i = 0 To Param.TrigLevel.Count - 1
                agent.Write(ODList.tc_odch_tr_lvl1 + i, Param.TrigLevel(i), False)
            Next
            agent.Write(ODList.tc_odch_smpl_pretrig, Param.SmplPretiger, False)
        End If
        agent.Write(ODList.tc_odch_smpl_clkdv, Param.SmplClkDiv, False)
        agent.Write(ODList.tc_odch_smpl_cnt, Param.SmplCnt, False)
    End Sub
    Public Sub Start_Log(ByVal Auto As Boolean)
        If Start_Flag = True Then Exit Sub
        ArmLogger()
    End Sub
    Public Sub Stop_Log()
        Complete()
    End Sub

#End Region
#Region "Handle Event"
    Private Sub NewData(index As ODList, val As Object)
        If Not Start_Flag Then Exit Sub

        Select Case index
            Case ODList.tc_odch_oscp_sts
                Dim ev As LOG_FSM = CInt(val)
                Select Case ev
                    Case LOG_FSM.LogRecording
                    ' LogRecording and LogArmed have empty bodies, so only LogComplete stops
                    ' polling and asks for the level table.
                    Case LOG_FSM.LogArmed
                    Case LOG_FSM.LogComplete
                        If fsmTimer.Enabled Then
                            fsmTimer.Stop()
                            D.FSM = ev
                            D.Status = Logger_Sts(ev)
                            D.Progress = 0
                            RaiseEvent LogSts(D)
                            agent.Read(ODList.tc_od_rd_levelT)
                        End If
                End Select

                ' After LogComplete the timer is already stopped, so that state is not reported
                ' twice; other states are reported on each poll.
                If fsmTimer.Enabled Then
                    D.FSM = ev
                    D.Status = Logger_Sts(ev)
                    D.Progress = 0
                    RaiseEvent LogSts(D)
                End If
            Case ODList.tc_od_rd_levelT
                'Grap level table
                RemoveHandler agentEvent.NewData, AddressOf NewData
                Dim TblPtr As UShort = CUShort(val)
                Dim BigDataParam As ModuleBigData.BigDataParam
                With BigDataParam
                    .OD_Index = ODList.tc_od_bd_rd
                    .StartIndex = TblPtr
                    .ChCnt = P.ChSrc.Count
                    ' The read is capped at 4096 values, rounded down to whole sample rows:
                    ' SmplCnt 2000 with 3 channels gives 6000, so 1365 rows and DataCnt 4095; 1000
                    ' samples on 2 channels gives 2000 unchanged.
                    If (P.SmplCnt * .ChCnt) > 4096 Then
                        Dim GrabSmplCnt As UShort = Math.Floor(4096 / .ChCnt)
                        .DataCnt = GrabSmplCnt * .ChCnt
                    Else
                        .DataCnt = P.SmplCnt * .ChCnt
                    End If
                End With
                ' Handlers are attached before the grab starts so that its first events are not
                ' missed.
                AddHandler ModuleBigData.NewBigData, AddressOf BigData
                AddHandler ModuleBigData.BigDataProgress, AddressOf BigProgress
                ModuleBigData.StartGrabBigData(BigDataParam)
        End Select
    End Sub
    Private Sub BigData(ByVal BigData As ModuleBigData.BigData)
        If Not Start_Flag Then Exit Sub
        ' Complete runs before the event is raised, so a subscriber already sees the logger idle
        ' and can start it again.
        Complete()
        RaiseEvent NewLogData(BigData)
    End Sub
    Private Sub BigProgress(ByVal Progress As Integer)
        ' A value below 100 reports ReadData, and 100 or more reports ReadOK.
        If Progress < 100 Then
            D.FSM = Logger_FSM.ReadData
        Else
            D.FSM = Logger_FSM.ReadOK
        End If
        D.Status = Logger_Sts(D.FSM)
        D.Progress = Progress
        RaiseEvent LogSts(D)
    End Sub

#End Region
#Region "Function"
    Private Sub ArmLogger()
        ' Removing before adding keeps the handler attached exactly once, even if it was left
        ' attached.
        RemoveHandler agentEvent.NewData, AddressOf NewData
        AddHandler agentEvent.NewData, AddressOf NewData
        ' Writing LogInit to the status channel starts the device sequence; the timer then watches
        ' it move toward LogComplete.
        agent.Write(ODList.tc_odch_oscp_sts, LOG_FSM.LogInit, False)
        fsmTimer.Start()
        Start_Flag = True
    End Sub
    Private Sub fsmTimer_Elapsed() Handles fsmTimer.Elapsed
        agent.Read(ODList.tc_odch_oscp_sts)
    End Sub
    Private Sub Complete()
        ' RemoveHandler on a handler that is not attached does nothing, so Stop_Log can be called
        ' in any state.
        RemoveHandler agentEvent.NewData, AddressOf NewData
        RemoveHandler ModuleBigData.NewBigData, AddressOf BigData
        RemoveHandler ModuleBigData.BigDataProgress, AddressOf BigProgress
        Start_Flag = False
        fsmTimer.Stop()
        ModuleBigData.StopGrabing()
    End Sub
#End Region
End Module
