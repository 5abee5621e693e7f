' Uploads a script byte buffer to the device in 64-byte chunks on a background task and reports
' percent progress through an event. One shared Start_Flag blocks a second upload, marks a running
' one and lets Stop_SendScript end it after the current chunk.
Imports System.Threading.Tasks

Public Class ScriptSendData
    Private Shared ReadOnly _instance As New Lazy(Of ScriptSendData)(Function() New ScriptSendData(), System.Threading.LazyThreadSafetyMode.ExecutionAndPublication)
    Private Start_Flag As Boolean = False
    Private ReadOnly sendLock As New Object()
    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    Public Shared ReadOnly Property Instance() As ScriptSendData
        Get
            Return _instance.Value
        End Get
    End Property
    Public Event ScriptSend_Status(ByVal Progress As UInt16)

    Public Sub Start_SendScript(ByVal Data As Byte())
        If Start_Flag Then Exit Sub

        If Data.Count Mod 4 > 0 Then
            MsgBox("Error Data Buffer!!")
            Exit Sub
        End If

        ' Checked again under the lock so two concurrent callers cannot both start an upload.
        SyncLock sendLock
            If Start_Flag Then Exit Sub
            Start_Flag = True
        End SyncLock
        Task.Factory.StartNew(Sub()
                                  Try
                                  RaiseEvent ScriptSend_Status(0)
                                  Dim count As Integer = Data.Count
                                  ' This is one less than the chunk count, because the loop below
                                  ' is inclusive. For 200 bytes, Ceiling(2.125) gives 3, which
                                  ' makes four chunks of 64, 64, 64 and 8 bytes. An empty buffer
                                  ' gives -1, so no chunk is sent.
                                  Dim number_of_file As Integer = Math.Ceiling(count / 64 - 1)
                                  Dim tempList As New List(Of Byte)
                                  For i As Integer = 0 To number_of_file
                                      tempList.Clear()
                                      tempList.AddRange(Data.ToList.GetRange(i * 64, IIf((i) * 64 + 64 <= Data.Count, 64, Data.Count Mod 64)))
                                      ' The first 128 chunks go to consecutive entries starting at
                                      ' &H233001, and later chunks wrap onto entries starting at
                                      ' &H233101.
                                      If i < 128 Then
                                          agent.Write(CType(&H233001L + i, ComLib.ODList), tempList.ToArray, False)
                                      Else
                                          agent.Write(CType(&H233101L + (i Mod 128), ComLib.ODList), tempList.ToArray, False)
                                      End If
                                      ' With four chunks this reports 25, 50, 75 and 100.
                                      RaiseEvent ScriptSend_Status(Math.Floor(((i + 1) / (number_of_file + 1)) * 100))
                                      If Start_Flag = False Then Exit Sub
                                  Next
                                  Start_Flag = False
                                  Catch ex As Exception
                                  Start_Flag = False
                                  End Try
                              End Sub)
    End Sub
    Public Sub Stop_SendScript()
        Start_Flag = False
    End Sub

End Class
