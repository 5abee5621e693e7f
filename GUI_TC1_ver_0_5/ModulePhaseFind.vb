' Runs a phase find over the serial agent and reports progress through the PhaseFindStatus event.
' A run waits one second for a cancel, checks for a pending error, and then reads Fault: if bit 0
' is set, the phase is already found unless the caller forces a search. A search queues Theta_Init
' and polls Fault every 200 ms. The replies go to agent_NewData until bit 0 is set, an error
' arrives or the run is cancelled. StopPhaseFind is the shared exit: it stops polling, detaches
' the handler and clears running.
Imports System.Threading
Imports ComLib
Imports System.Timers

Module ModulePhaseFind

#Region " --- private variable --- "

    ' private variable
    Private running As Boolean = False
    ''' <summary>
    ''' Guards the check-and-set of running, so when two starts overlap only the first proceeds and
    ''' the second returns at once.
    ''' </summary>
    Private ReadOnly runningLock As New Object()

    'private variables
    Private errCode As ErrorCode_List = ErrorCode_List.EC_301_NoError

    'private variables
    Private cancelEvent As New System.Threading.ManualResetEvent(False)

    'communication
    Private WithEvents agent As RS232Agent = ComLib.RS232Agent.Instance
    ''' <summary>
    ''' Once started, Elapsed fires on a pool thread every 200 ms. Each tick requests a Fault read,
    ''' and the reply arrives in agent_NewData.
    ''' </summary>
    Private WithEvents stsTimer As New Timers.Timer With {.Interval = 200}

#End Region

#Region " --- Contructor --- "
    Sub New()
        ' errCode is fed by the NewError event, so an error reported anywhere is seen at the next
        ' check in a run.
        AddHandler NewError, AddressOf NewErrorHandler
    End Sub

#End Region

#Region " -------- --- "

    'public events
    Public Event PhaseFindStatus(ByVal sts As PhaseFindSts)

    'enum PhaseFindSts
    Public Enum PhaseFindSts

        'phase find result
        CheckingMotor
        CheckingPhase
        FindingPhase
        PhaseFindDone
        PhaseFindCancelled
        Fault
    End Enum

#End Region

#Region " --- Public Method --- "

    ''' <summary>
    ''' Control returns to the caller at the Await, and the run itself executes on a thread-pool
    ''' thread.
    ''' </summary>
    Public Async Sub StartPhaseFindTask(Optional ByVal necessary As Boolean = False)
        Await Task.Factory.StartNew(Sub() startPhaseFind(necessary))
    End Sub

    Public Sub StopPhaseFind(Optional ByVal cancelling As Boolean = True)

        ' Only a cancel sends Kill to the task and wakes the waits in startPhaseFind; a normal
        ' finish leaves the task alone.
        If cancelling Then
            CancelTask()
            cancelEvent.Set()
        End If

        stsTimer.Stop()
        RemoveHandler agent.NewData, AddressOf agent_NewData
        Interlocked.Exchange(running, False)
        If cancelling Then
            RaiseEvent PhaseFindStatus(PhaseFindSts.PhaseFindCancelled)
        Else
            ' A normal stop raises Fault only when an error is pending; on success the callers
            ' raise PhaseFindDone themselves after this returns.
            If errCode <> ErrorCode_List.EC_301_NoError Then
                RaiseEvent PhaseFindStatus(PhaseFindSts.Fault)
            End If
        End If

    End Sub
#End Region

#Region " --- Private Method --- "
    Private Async Sub startPhaseFind(ByVal necessary As Boolean)
        SyncLock runningLock
            If running Then Exit Sub
            running = True
        End SyncLock
        RaiseEvent PhaseFindStatus(PhaseFindSts.CheckingMotor)

        cancelEvent.Reset()
        ' This is true only when StopPhaseFind(True) ran during the one-second wait, and that call
        ' has already reported the cancel and cleared running.
        If cancelEvent.WaitOne(1000) Then Exit Sub

        If errCode <> ErrorCode_List.EC_301_NoError Then
            StopPhaseFind(False)
            Exit Sub
        End If

        RaiseEvent PhaseFindStatus(PhaseFindSts.CheckingPhase)

        'check whether the phase is already found
        If Not necessary Then
            Dim sts As UShort = CUShort(Await GetValueAsync(ODList.Fault))
            ' Bit 0 clear in the Fault word means the phase is not yet found, so a search becomes
            ' necessary.
            If Not GetBit(sts, 0) Then necessary = True
        End If

        ' A cancel during the Fault read has already been reported by StopPhaseFind.
        If cancelEvent.WaitOne(0) Then Exit Sub

        If necessary Then
            ExecuteTask(PT_Func_List.Theta_Init)
            ' The handler is attached after the task is queued and detached in StopPhaseFind, so
            ' it is added once per search.
            AddHandler agent.NewData, AddressOf agent_NewData
            stsTimer.Start()
        Else
            StopPhaseFind(False)
            RaiseEvent PhaseFindStatus(PhaseFindSts.PhaseFindDone)
        End If
    End Sub

    Private Sub stsTimer_Elapsed() Handles stsTimer.Elapsed
        agent.Read(ODList.Fault)
    End Sub

#End Region

#Region " --- errCode Handling --- "
    Private Sub NewErrorHandler(ByVal code As ErrorCode_List)
        Interlocked.Exchange(errCode, code)
    End Sub

    Public Sub resetErrCode()
        Interlocked.Exchange(errCode, ErrorCode_List.EC_301_NoError)
    End Sub
#End Region

#Region " --- Rs232 Event --- "

    Private Sub agent_NewData(ByVal index As ODList, ByVal val As Object)

        Select Case index
            Case ODList.Fault

                ' Not Handled a fault situation
                If errCode <> ErrorCode_List.EC_301_NoError Then
                    ' Stop the Phase-Find task
                    StopPhaseFind(False)
                    Exit Sub
                End If

                'if motor & phase check flag is raised
                If GetBit(val, 1) Then RaiseEvent PhaseFindStatus(PhaseFindSts.FindingPhase)
                'if phase-find done flag is raised
                If GetBit(val, 0) Then
                    StopPhaseFind(False)
                    RaiseEvent PhaseFindStatus(PhaseFindSts.PhaseFindDone)
                End If
        End Select

    End Sub


    Private Sub agent_StatusChanged(ByVal flag As Boolean, ByVal manualClose As Boolean) Handles agent.StatusChanged
        ' A lost connection (flag False) ends any run as a cancel.
        If Not flag Then StopPhaseFind(True)
    End Sub

#End Region

End Module
