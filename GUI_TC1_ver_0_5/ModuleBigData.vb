' Reads large data sets from the device in blocks, each fetched by ModuleDataReader.GetValueAsync
' from a computed address, and hands the results to listeners through events. StartGrabBigData
' reads a window of 4-byte floats, drops the bytes before the start offset, splits the interleaved
' values into per-channel arrays and raises NewBigData. Start_AskEMTable, Start_AskVMCode and
' Start_AskILCode read whole byte tables block by block and raise EMTableData, VMCodeData or
' ILByteData. All work runs on a background task and reports progress through BigDataProgress. The
' three Ask methods share Start_Flag under AskLock, so a call made while one is running returns
' without starting.
Imports System.Threading
Imports System.Threading.Tasks

Module ModuleBigData

    Public Event NewBigData(ByVal Data As BigData)
    ''' <summary>
    ''' One array of values per channel, filled by StartGrabBigData from the interleaved floats;
    ''' each inner array holds DataCnt / ChCnt samples.
    ''' </summary>
    Public Structure BigData
        Dim Data()() As Double
    End Structure

    Public Event BigDataProgress(ByVal val As Integer)
    ''' <summary>
    ''' For StartGrabBigData, StartIndex is counted in floats, DataCnt is the total float count
    ''' across all channels and ChCnt is the number of interleaved channels; the Ask methods read
    ''' only DataCnt, as a byte count.
    ''' </summary>
    Public Structure BigDataParam
        Dim OD_Index As ComLib.ODList
        Dim StartIndex As UInt16
        Dim DataCnt As UInt16
        Dim ChCnt As UInt16
    End Structure

    Public Event EMTableData(ByVal EMT_Byte() As Byte)
    Public Event VMCodeData(ByVal VMC_Byte() As Byte)
    Public Event ILByteData(ByVal IL_Byte() As Byte)

    ''' <summary>
    ''' Set while StartGrabBigData runs; clearing it through StopGrabing makes the grab skip its
    ''' remaining awaits, the assembly and the NewBigData event.
    ''' </summary>
    Private grabing As Boolean = False
    ''' <summary>
    ''' Guards the check-and-set of Start_Flag so two Ask calls cannot both pass the check.
    ''' </summary>
    Private AskLock As New Object
    Public Sub StartGrabBigData(ByVal Param As BigDataParam)
        Task.Factory.StartNew(Async Function()
                                  Interlocked.Exchange(grabing, True)
                                  Dim DataCnt As Integer = Param.DataCnt
                                  Dim ChCnt As Integer = Param.ChCnt
                                  Dim n As Integer = DataCnt * 4
                                  RaiseEvent BigDataProgress(0)
                                  Dim mem As New List(Of Byte)
                                  Dim total_byte_left As Integer = n
                                  ' Maps the float offset to a 64-byte block and a byte offset
                                  ' inside it, e.g. StartIndex 20 is byte 80, so blockIndex 1 and
                                  ' leadBytes 16.
                                  Dim blockIndex As Integer = CInt(Math.Floor((Param.StartIndex * 4) / 64)) ' 4 = 4byte / float
                                  Dim leadBytes As Integer = (Param.StartIndex * 4) Mod 64
                                  Dim Start_Byte As Integer = total_byte_left
                                  Dim ByteCnt As Integer = 0
                                  Dim TaskCnt As Integer
                                  ' TaskCnt ends as ceil((n + leadBytes) / 64); e.g. DataCnt 40
                                  ' gives n 160, plus 16 lead bytes is 176, which is 2 full blocks
                                  ' and a partial one, so TaskCnt 3.
                                  If leadBytes > 0 Then
                                      TaskCnt = (n + leadBytes) \ 64
                                  Else
                                      TaskCnt = n \ 64
                                  End If
                                  If ((n + leadBytes) Mod 64) > 0 Then
                                      TaskCnt = TaskCnt + 1
                                  End If
                                  ' Only slots 0 to TaskCnt - 1 are filled and awaited.
                                  Dim tasks(0 To TaskCnt) As Task(Of Object)
                                  For i = 0 To TaskCnt - 1
                                      ' Block indexes 0 to 127 map to addresses from &H233001 and
                                      ' 128 to 255 to addresses from &H233101; the index wraps at
                                      ' 256, so reading past the last block continues at the
                                      ' first. Every request is started before any is awaited,
                                      ' with a 5 ms pause between starts.
                                      tasks(i) = ModuleDataReader.GetValueAsync(IIf(blockIndex < 128, &H233001 + blockIndex, &H233101 + (blockIndex Mod 128)))
                                      blockIndex = blockIndex + 1
                                      blockIndex = blockIndex Mod 256
                                      System.Threading.Thread.Sleep(5)
                                  Next
                                  ' First pass waits for each block in order only to report
                                  ' progress, e.g. with TaskCnt 3 it raises 0, 50 and 100;
                                  ' Math.Max avoids a division by zero when there is a single
                                  ' block.
                                  For i = 0 To TaskCnt - 1
                                      If Not grabing Then Continue For
                                      Dim Current_Byte As Byte() = Await tasks(i)
                                      Current_Byte = Nothing
                                      RaiseEvent BigDataProgress((i / Math.Max(TaskCnt - 1, 1)) * 100)
                                  Next
                                  ' Second pass awaits the same, already finished tasks and
                                  ' appends their bytes until n bytes are collected; blocks after
                                  ' that add nothing.
                                  For i = 0 To TaskCnt - 1
                                      If grabing AndAlso (total_byte_left > 0) Then
                                          ByteCnt = ByteCnt + 1
                                          Dim Temp As Byte() = Await tasks(i)
                                          ' A missing block ends the task with a debug message and
                                          ' without a NewBigData event.
                                          If IsNothing(Temp) Then
                                              DBG("Data is nothing", True)
                                              Exit Function
                                          Else
                                              Dim Current_list As List(Of Byte) = Temp.ToList
                                              ' Only the first block holds bytes before
                                              ' StartIndex, so they are removed once and leadBytes
                                              ' is reset.
                                              If leadBytes <> 0 Then
                                                  Current_list.RemoveRange(0, leadBytes)
                                                  leadBytes = 0
                                              End If
                                              ' The last needed block is cut to the bytes still
                                              ' missing; with the numbers above the three blocks
                                              ' give 48, 64 and then 48 of their 64 bytes, 160 in
                                              ' all.
                                              If Current_list.Count >= total_byte_left Then
                                                  mem.AddRange(Current_list.GetRange(0, total_byte_left))
                                                  total_byte_left = 0
                                              Else
                                                  mem.AddRange(Current_list)
                                                  total_byte_left = total_byte_left - Current_list.Count
                                              End If
                                          End If
                                      End If
                                  Next
                                  Dim Arr() As Byte
                                  If grabing = False Then
                                      Exit Function
                                  End If

                                  Dim FloatCnt As Integer = 0
                                  Dim ByteCnt2 As Integer = 0
                                  Dim Data As BigData
                                  ' The bound DataCnt / ChCnt uses floating-point division, so it
                                  ' is rounded to an integer when DataCnt is not a multiple of
                                  ' ChCnt.
                                  ReDim Data.Data(ChCnt - 1)
                                  For i = 0 To ChCnt - 1
                                      ReDim Data.Data(i)(DataCnt / ChCnt - 1)
                                  Next
                                  Arr = mem.ToArray
                                  ' Values are interleaved by channel: with ChCnt 2, bytes 0-3 are
                                  ' channel 0 sample 0, bytes 4-7 channel 1 sample 0, bytes 8-11
                                  ' channel 0 sample 1. Each single is widened to Double;
                                  ' BitConverter reads it in the machine's byte order.
                                  While ByteCnt2 < n AndAlso grabing = True
                                      For Ch = 0 To ChCnt - 1
                                          Data.Data(Ch)(FloatCnt) = BitConverter.ToSingle(Arr, ByteCnt2)
                                          ByteCnt2 = ByteCnt2 + 4
                                      Next
                                      FloatCnt = FloatCnt + 1
                                  End While
                                  ' A stop during assembly suppresses the event; the flag is
                                  ' cleared afterwards in both cases.
                                  If grabing = True Then
                                      RaiseEvent NewBigData(Data)
                                  End If
                                  Interlocked.Exchange(grabing, False)
                              End Function)


    End Sub

    ''' <summary>
    ''' Reads ceil(DataCnt / 64) blocks from addresses starting at &amp;H233201, awaiting each
    ''' before requesting the next.
    ''' </summary>
    Public Sub Start_AskEMTable(ByVal Param As BigDataParam)
        ' A call while Start_Flag is set, by this or another Ask method, returns at once.
        SyncLock AskLock
            If Start_Flag Then Return
            Start_Flag = True
        End SyncLock
        Task.Factory.StartNew(Async Function()
                                  Dim DataCnt As Integer = Param.DataCnt
                                  Dim n As Integer = DataCnt
                                  RaiseEvent BigDataProgress(0)
                                  Dim mem As New List(Of Byte)
                                  Try
                                  ' Indexes from 128 on wrap to &H233201 + (i Mod 128) and so
                                  ' reread the first 128 addresses. Progress is the floor of the
                                  ' fraction done, e.g. DataCnt 200 needs 4 blocks and raises 25,
                                  ' 50, 75 and 100.
                                  For i = 0 To Math.Ceiling(n / 64) - 1
                                      If i < 128 Then
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233201 + i))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      Else
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233201 + (i Mod 128)))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      End If
                                      ' Clearing Start_Flag elsewhere aborts the read after the
                                      ' current block, with no table event.
                                      If (Start_Flag = False) Then
                                          Exit Function
                                      End If
                                  Next
                                  Catch ex As Exception
                                      ' A failed read is logged and releases Start_Flag so a new
                                      ' request can start.
                                      DBG(ex.Message, True)
                                      Start_Flag = False
                                      Exit Function
                                  End Try
                                  ' The table holds every byte returned, not trimmed to DataCnt.
                                  Dim Arr = mem.ToArray
                                  RaiseEvent EMTableData(Arr)
                                  Start_Flag = False
                              End Function)
    End Sub

    ''' <summary>
    ''' Indexes 0 to 127 read from &amp;H233301 and 128 to 255 from &amp;H233401; indexes from 256
    ''' on are passed over without a read or a progress event.
    ''' </summary>
    Public Sub Start_AskVMCode(ByVal Param As BigDataParam)
        SyncLock AskLock
            If Start_Flag Then Return
            Start_Flag = True
        End SyncLock
        Task.Factory.StartNew(Async Function()
                                  Dim DataCnt As Integer = Param.DataCnt
                                  Dim n As Integer = DataCnt
                                  RaiseEvent BigDataProgress(0)
                                  Dim mem As New List(Of Byte)
                                  Try
                                  For i = 0 To Math.Ceiling(n / 64) - 1
                                      If i < 128 Then
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233301 + i))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      ElseIf i < 256 Then
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233401 + (i Mod 128)))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      End If

                                      If (Start_Flag = False) Then
                                          Exit Function
                                      End If
                                  Next
                                  Catch ex As Exception
                                      DBG(ex.Message, True)
                                      Start_Flag = False
                                      Exit Function
                                  End Try
                                  Dim Arr = mem.ToArray
                                  For i = 0 To Arr.Length - 1
                                      If (Arr(i) < 0) Then
                                          DBG("i = " & i & " value = " & Arr(i), True)
                                      End If
                                  Next
                                  ' An exception from a handler is caught and logged, so
                                  ' Start_Flag is still cleared below.
                                  Try
                                      RaiseEvent VMCodeData(Arr)
                                  Catch ex As Exception
                                      DBG(ex.Message, True)
                                  End Try
                                  DBG("askVMcode = true", True)
                                  Start_Flag = False
                              End Function)
    End Sub

    ''' <summary>
    ''' Reads the same addresses, with the same 256-block limit, as Start_AskVMCode; only the raised
    ''' event, ILByteData, differs.
    ''' </summary>
    Public Sub Start_AskILCode(ByVal Param As BigDataParam)
        SyncLock AskLock
            If Start_Flag Then Return
            Start_Flag = True
        End SyncLock
        Task.Factory.StartNew(Async Function()
                                  Dim DataCnt As Integer = Param.DataCnt
                                  Dim n As Integer = DataCnt
                                  RaiseEvent BigDataProgress(0)
                                  Dim mem As New List(Of Byte)
                                  Try
                                  For i = 0 To Math.Ceiling(n / 64) - 1
                                      If i < 128 Then
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233301 + i))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      ElseIf i < 256 Then
                                          mem.AddRange(Await ModuleDataReader.GetValueAsync(&H233401 + (i Mod 128)))
                                          RaiseEvent BigDataProgress(Math.Floor((i + 1) / Math.Ceiling(n / 64) * 100))
                                      End If
                                      If (Start_Flag = False) Then
                                          Exit Function
                                      End If
                                  Next
                                  Catch ex As Exception
                                      DBG(ex.Message, True)
                                      Start_Flag = False
                                      Exit Function
                                  End Try
                                  Dim Arr() As Byte = mem.ToArray
                                  RaiseEvent ILByteData(Arr)
                                  Start_Flag = False
                              End Function)
    End Sub

    ''' <summary>
    ''' Clears only the grab flag; Start_Flag is left alone, so a running Ask read continues. The
    ''' value -1 lies outside the 0 to 100 range the reads report.
    ''' </summary>
    Public Sub StopGrabing()
        Interlocked.Exchange(grabing, False)
        RaiseEvent BigDataProgress(-1)
    End Sub
End Module
