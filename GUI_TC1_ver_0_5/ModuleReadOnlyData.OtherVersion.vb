' Loads a batch of read-only drive values while a wait form is shown. Run awaits several counts in
' parallel and sizes the name arrays from them. It queues one key per entry, plus fixed keys, into
' dic, then attaches the agent handlers and requests a read for every key. agent_NewData counts
' replies in progress and fires the stored callback once that count equals dic.Count. A ten-second
' one-shot timer closes the wait form if the count is not reached first.
Imports ComLib
Imports System.Threading

Partial Module ModuleReadOnlyData
    Public dInFuncNames(-1) As String
    Public dOutFuncNames(-1) As String
    Public hmErrCodeNames(-1) As String
    Public atErrorCodeNames(-1) As String

    ''' <summary>
    ''' Only the keys matter, since every value is added as Nothing. Run never clears it, so keys
    ''' from earlier runs stay and TryAdd skips duplicates.
    ''' </summary>
    Public dic As New Collections.Concurrent.ConcurrentDictionary(Of ComLib.ODList, Object)


    ''' <summary>
    ''' This is the timeout path: it disposes the timer and closes the wait form without running the
    ''' callback.
    ''' </summary>
    Private Sub kh(ByVal sender As Object)
        checkReceive.Dispose()

        WaitForm.closeWaitForm()
    End Sub


    ''' <summary>
    ''' When progress reaches dic.Count the batch is done. The callback then runs, progress is reset
    ''' for the next Run, and the timeout timer is disposed.
    ''' </summary>
    Private Sub agent_NewData(od As ComLib.ODList, Value As Object)

        Threading.Interlocked.Increment(progress)

        If progress = dic.Count Then
            callbackObj()

            Threading.Interlocked.Exchange(progress, 0)

            checkReceive.Dispose()

        End If

    End Sub

    Private Sub agent_ErrorMessage(msg As String, ex As System.Exception)
        ControlLog2.AddErr(msg & ex.Message)
    End Sub

    Public Async Function Run(tag As WaitForm, callback As Action) As Task
        Interlocked.Exchange(progress, 0)

        target = tag
        ShowWaiting(target)
        checkReceive = New Threading.Timer(AddressOf kh, Nothing, 10000, Timeout.Infinite)

        ' All six reads start before any Await, so they run concurrently and the Awaits below only
        ' collect their results.
        Dim drivreTask = GetValueAsync(ODList._2100992)

        Dim hmErrorCodeTask = GetValueAsync(ODList._3326976)

        Dim atErrorCodeTask = GetValueAsync(ODList._2158592)

        Dim dinFuncTask = GetValueAsync(ODList._3147264)
        Dim doutFuncTask = GetValueAsync(ODList._3147520)

        Dim supportEncoderTask = GetValueAsync(ODList._2101006)

        Dim count As Integer

        ' read driver revision
        count = Await drivreTask
        driverRevision = count
        ' Entries are keyed base + 1 + i, so a count of 3 queues base+1 to base+3. A count of 0
        ' queues nothing and gives an empty array.
        For i As Integer = 0 To count - 1
            dic.TryAdd(ODList._2100992 + 1 + i, Nothing)
        Next

        ' read digital input function
        count = Await dinFuncTask
        dInFuncNames = New String(count - 1) {}
        For i As Integer = 0 To count - 1
            dic.TryAdd(ODList._3147264 + 1 + i, Nothing)
        Next

        ' read digital output function
        count = Await doutFuncTask
        dOutFuncNames = New String(count - 1) {}
        For i As Integer = 0 To count - 1
            dic.TryAdd(ODList._3147520 + 1 + i, Nothing)
        Next

        count = Await hmErrorCodeTask
        hmErrCodeNames = New String(count - 1) {}
        For i As Integer = 0 To count - 1
            dic.TryAdd(ODList._3326976 + 1 + i, Nothing)
        Next

        If IsNumeric(Await atErrorCodeTask) Then
            count = Await atErrorCodeTask
            atErrorCodeNames = New String(count - 1) {}
            For i As Integer = 0 To count - 1
                dic.TryAdd(ODList._2158592 + 1 + i, Nothing)
            Next
        End If

        ReDim supportEncoders(0)
        supportEncoders(0) = 0
        ' supportEncoders defaults to a single 0. Only a value above 4 replaces the list, which is
        ' then read entry by entry.
        If (Await supportEncoderTask) > 4 Then
            count = Await GetValueAsync(ODList._3266560)
            supportEncoders = New UShort(count - 1) {}
            For i As Integer = 0 To count - 1
                supportEncoders(i) = Await GetValueAsync(ODList._3266560 + 1 + i)
            Next
        End If

        dic.TryAdd(ODList._1050624, Nothing)
        dic.TryAdd(ODList._2098432, Nothing)

        ' read new home current and time
        dic.TryAdd(ODList._3161856, Nothing)
        dic.TryAdd(ODList._3162880, Nothing)

        ' read absolute limit current and time
        dic.TryAdd(ODList._3163136, Nothing)
        dic.TryAdd(ODList._3163648, Nothing)

        ' read max velocity
        dic.TryAdd(ODList._3161089, Nothing)
        dic.TryAdd(ODList._3161090, Nothing)

        ' read factory setting
        dic.TryAdd(ODList._1050880, Nothing)

        dic.TryAdd(ODList._2097408, Nothing)

        'Read profile position
        dic.TryAdd(ODList._3146241, Nothing)
        dic.TryAdd(ODList._3146242, Nothing)
        dic.TryAdd(ODList._3146243, Nothing)

        'Read profile velocity
        dic.TryAdd(ODList._3147009, Nothing)
        dic.TryAdd(ODList._3147010, Nothing)
        dic.TryAdd(ODList._3147011, Nothing)

        callbackObj = callback
        ' progress is zeroed again so that replies counted during the Awaits above don't count
        ' toward this batch.
        Interlocked.Exchange(progress, 0)

        ' Removing each handler before adding it keeps it attached only once across repeated Runs.
        RemoveHandler agent.NewData, AddressOf agent_NewData
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        AddHandler agent.NewData, AddressOf agent_NewData
        AddHandler agent.ErrorMessage, AddressOf agent_ErrorMessage

        For Each key In dic.Keys
            agent.Read(key)
        Next
    End Function

End Module
