' Reads values over the serial link by index and waits for the matching reply, keeping one
' pending-request entry per caller in a shared dictionary keyed as "index_serial". GetValueAsync
' adds the entry on a worker thread, then GetValue sends the read and polls until agent_NewData or
' agent_ErrorMessage fills it. errFlag, set by a serial error or clearRequestAndReceive, ends the
' wait early and leaves the result Nothing.
Imports System.Collections.Concurrent
Imports System.Threading
Imports System.Threading.Tasks
Imports ComLib

Module ModuleDataReader

    WithEvents agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Reply slot for one request: got turns True once value has been written by an event handler.
    ''' </summary>
    Class DataBound
        Public got As Boolean = False
        Public value = Nothing
    End Class

    Private dic As New ConcurrentDictionary(Of String, DataBound)
    ''' <summary>
    ''' Increases with each request so that two waits on the same index get different keys.
    ''' </summary>
    Private serialNumber As Integer = 0
    Private errFlag As Boolean = False

    Private Function GetValue(ByVal index As ODList, ByVal serialNum As Integer) As Object
        ' For example, index 5 with serial 3 gives the key "5_3".
        Dim key As String = CStr(CUInt(index)) & "_" & CStr(serialNum)
        Dim val = Nothing
        Interlocked.Exchange(errFlag, False) ' 每次讀取前將錯誤訊息清空
        agent.Read(index)
        While (agent.IsConnected AndAlso Not errFlag)
            ' If the entry is gone, for example after clearRequestAndReceive, it is added again
            ' and the read is sent again.
            If (dic.Count < 1 OrElse Not dic.ContainsKey(key)) Then
                dic.TryAdd(key, New DataBound())
                agent.Read(index)
            Else
                SyncLock dic
                    Try
                        If (dic(key).got AndAlso dic.ContainsKey(key)) Then
                            val = dic(key).value
                            dic.TryRemove(key, Nothing)
                            Exit While
                        End If
                    Catch ex As Exception
                        DBG("DataReader_GetValue-" & ex.Message, True)
                    End Try
                End SyncLock
                ' Polls every millisecond until a reply, a disconnect or an error flag.
                Thread.Sleep(1)
            End If
        End While
        Return val
    End Function

    Public Async Function GetValueAsync(ByVal index As ODList) As Task(Of Object)
        ' When offlineEmptyCheck returns False, offlineGetValue supplies the value and no serial
        ' read is made.
        If (offlineEmptyCheck() = False) Then Return offlineGetValue(index)
        Dim val As Object = Await Task.Factory.StartNew(Function()
                                               ' Once the counter is near Integer.MaxValue it is
                                               ' reset to 0, so keys start again from 1.
                                               If (serialNumber >= 2147483637) Then
                                                   Interlocked.Exchange(serialNumber, 0)
                                               End If
                                               Dim nowSerialNumber As Integer = Interlocked.Increment(serialNumber)
                                               dic.TryAdd(CUInt(index) & "_" & nowSerialNumber, New DataBound())
                                               Return GetValue(index, nowSerialNumber)
                                           End Function)
        Return val
    End Function

    Private Sub agent_NewData(ByVal index As ODList, ByVal value As Object) Handles agent.NewData
        If (dic.Count <= 0) Then Exit Sub
        SyncLock dic
            For Each kvp As KeyValuePair(Of String, DataBound) In dic
                Try
                    ' The trailing underscore stops index 5 from matching "15_3"; every pending
                    ' request for the same index receives the same value.
                    If (kvp.Key.StartsWith(CUInt(index) & "_")) Then
                        dic(kvp.Key).value = value
                        dic(kvp.Key).got = True
                    End If
                Catch ex As Exception
                    DBG("DataReader_agentNewData-" & ex.Message, True)
                End Try
            Next kvp
        End SyncLock
    End Sub
    Private Sub agent_ErrorMessage(ByVal index As ODList, ByVal value As Object) Handles agent.ErrorMessage
        If (dic.Count <= 0) Then Exit Sub
        SyncLock dic
            For Each kvp As KeyValuePair(Of String, DataBound) In dic
                Try
                    If (kvp.Key.StartsWith(CUInt(index) & "_")) Then
                        ' The error payload becomes the result, so the waiter returns it as if it
                        ' were data.
                        dic(kvp.Key).value = value
                        dic(kvp.Key).got = True
                    End If
                Catch ex As Exception
                    DBG("DataReader_agentErrMsg-" & ex.Message, True)
                End Try
            Next kvp
        End SyncLock
    End Sub
    Private Sub agent_RS232ErrorReceived(ByVal msg As String) Handles agent.RS232ErrorReceived
        Interlocked.Exchange(errFlag, True)
    End Sub

    Public Sub clearRequestAndReceive()
        ' Setting the flag ends any wait in progress, and clearing the dictionary drops every
        ' pending entry.
        Interlocked.Exchange(errFlag, True)
        Interlocked.Exchange(serialNumber, 0)
        dic.Clear()
    End Sub


End Module
