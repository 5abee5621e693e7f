' Starts and kills tasks on the other side of the serial link by writing a function index and a
' command to PT_Func and PT_Cmd through the shared agent. Every batch of writes goes through
' QueueWrites, which runs the batches one after another on pool threads, in the order they were
' queued.
Imports ComLib

Module ModuleProtoThread

#Region " --- Private Member --- "
    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    Private autoEvent As New System.Threading.AutoResetEvent(False)
    Private taskLock As New Object
    Private lastTask As Threading.Tasks.Task = Nothing
#End Region

#Region " --- Public Type --- "

    ''' <summary>
    ''' task index
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PT_Func_List
        ''' <summary>
        ''' These values are written as numbers (Null 0, Theta_Init 4, BootSequence 11, CustomMethod
        ''' 99), so reordering the members changes what is sent.
        ''' </summary>
        Null
        Save_Param
        Save_VMCode
        Save_EEPROM
        Theta_Init
        Autoptune_PID
        Test_PID
        AutoPhase
        Save_CANopen
        ParamReset
        Save_EMTable
        BootSequence
        CustomMethod = 99
    End Enum

    ''' <summary>
    ''' task state
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PT_Sts_List
        Null
        Run
        Suspend
        Ending
    End Enum

    ''' <summary>
    ''' command to set task state
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PT_Cmd_List
        Null
        Init
        Run
        Suspend
        Kill
        Remove
    End Enum

#End Region

    ''' <summary>
    ''' initiate a task given its index
    ''' </summary>
    ''' <param name="func"></param>
    ''' <remarks></remarks>
    Public Sub ExecuteTask(ByVal func As PT_Func_List)

        QueueWrites(Sub()
                                                  ' The function index is written before Init, so the
                                                  ' command applies to the chosen task.
                                                  agent.Write(ODList.PT_Func, func, False)
                                                  agent.Write(ODList.PT_Cmd, PT_Cmd_List.Init, False)
                                              End Sub)
    End Sub

    ''' <summary>
    ''' cancel task
    ''' </summary>
    ''' <param name="CutInLine"></param>
    ''' <remarks></remarks>
    Public Sub CancelTask(Optional ByVal CutInLine As Boolean = False)
        QueueWrites(Sub()
                                                  agent.Write(ODList.PT_Cmd, PT_Cmd_List.Kill, CutInLine)
                                              End Sub)
    End Sub

    Private Sub QueueWrites(ByVal work As Action)
        SyncLock taskLock
            If lastTask Is Nothing Then
                lastTask = Threading.Tasks.Task.Factory.StartNew(work)
            Else
                ' Chaining onto the previous task keeps the batches in call order, and a plain
                ' ContinueWith runs even if the earlier batch threw.
                lastTask = lastTask.ContinueWith(Sub(t) work())
            End If
        End SyncLock
    End Sub


End Module
