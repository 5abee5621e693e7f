' Reads large blocks of device data for the rest of the program. StartGrabBigData starts one of
' four async readers on the thread pool, chosen by the object index in the request. Each reader
' calls ModuleDataReader.GetValueAsync at consecutive addresses, reports a percentage through
' BigDataProgress, and raises its own event with the assembled bytes or floats. GrabBigData sets
' `grabing` on entry and checks it between stages, so clearing it from outside drops the result.
' The other three readers set Start_Flag on entry and check it after each read.
Imports ComLib.ODList
Imports ComLib
Module ModuleBigData
    Public grabing As Boolean
    Public Event BigDataProgress(ByVal percent As Integer)
    Public Event NewBigData(ByVal BigData As BigDataBuffer)
    Public Event EMTableData(ByVal Data As Byte())
    Public Event ILByteData(ByVal Data As Byte())
    Public Event VMCodeData(ByVal Data As Byte())

    ''' <summary>
    ''' For BigDataBuffer, StartIndex and DataCnt count 4-byte values. The other three readers use
    ''' DataCnt as a byte count and ignore StartIndex.
    ''' </summary>
    Public Structure BigDataParam
        Dim OD_Index As ODList
        Dim StartIndex As UInt16
        Dim DataCnt As UInt16
        Dim ChCnt As UInt16
    End Structure

    Public Sub StartGrabBigData(ByVal param As BigDataParam)
        Select Case param.OD_Index
            Case ODList.BigDataBuffer
                Task.Factory.StartNew(Function() GrabBigData(param))
            Case ODList.EMTable
                Task.Factory.StartNew(Function() GrabEMTable(param))
            Case ODList.ILByte
                Task.Factory.StartNew(Function() GrabILByteCode(param))
            Case ODList.VMCode
                Task.Factory.StartNew(Function() GrabVMCode(param))
        End Select

    End Sub

    ''' <summary>
    ''' Issues every block request first and then awaits them, so the reads overlap. It then cuts
    ''' out the requested window and splits the interleaved floats into one array per channel.
    ''' </summary>
    Private Async Function GrabBigData(ByVal param As BigDataParam) As Task
        Dim i As Integer
        Dim BurstCount As Integer
        Dim startAddress As Integer
        Dim txCount As Integer
        Dim channelCount As Integer
        Dim mask As Integer
        Dim sampleByted As Integer

        System.Threading.Interlocked.Exchange(grabing, True)
        txCount = param.DataCnt
        channelCount = param.ChCnt
        sampleByted = txCount * 4

        RaiseEvent BigDataProgress(0)
        Dim byteTmp As New List(Of Byte)
        Dim remainByte As Integer = sampleByted
        ' The address arithmetic assumes each read returns 64 bytes. For example, StartIndex 20 is
        ' byte offset 80, which gives startAddress 1 and mask 16: the first 16 bytes of that block
        ' come before the window.
        startAddress = Math.Floor(param.StartIndex * 4 / 64)
        mask = param.StartIndex * 4 Mod 64
        Dim RxRemainByte As Integer = remainByte
        Dim byteSampleCnt As UInteger = 0
        If (mask > 0) Then
            BurstCount = (sampleByted + mask) \ 64
        Else
            BurstCount = sampleByted \ 64
        End If
        ' This rounds up for a partial final block. With DataCnt 30 and mask 16, there are 120 +
        ' 16 = 136 bytes, which is 2 whole blocks plus 8 bytes, so 3 reads.
        If (sampleByted + mask) Mod 64 > 0 Then
            BurstCount += 1
        End If
        ' VB array bounds are inclusive, so slot BurstCount is never filled. Only indices 0 to
        ' BurstCount-1 are used.
        Dim BigDataList(BurstCount) As Task(Of Object)
        For i = 0 To BurstCount - 1
            ' Block indices 0 to 127 map onto the first base address and 128 to 255 onto the
            ' second. The index wraps at 256.
            If (startAddress < 128) Then
                BigDataList(i) = ModuleDataReader.GetValueAsync(&H233001 + startAddress)
            Else
                BigDataList(i) = ModuleDataReader.GetValueAsync(&H233101 + (startAddress Mod 128))
            End If
            startAddress += 1
            startAddress = startAddress Mod 256
            System.Threading.Thread.Sleep(5)
        Next

        ' This pass only drives progress. Three bursts report 0, 50 and 100.
        For i = 0 To BurstCount - 1
            If (grabing = False) Then Continue For
            Dim tmp = Await (BigDataList(i))
            Dim tempByte As Byte() = CType(tmp, Byte())
            tempByte = Nothing
            If (BurstCount > 1) Then
                RaiseEvent BigDataProgress(i / (BurstCount - 1) * 100)
            Else
                RaiseEvent BigDataProgress(100)
            End If
        Next
        Dim temp As List(Of Byte)


        ' Awaiting the same tasks again reuses their finished results. A Nothing block ends the
        ' method without raising NewBigData.
        For i = 0 To BurstCount - 1
            If (grabing = False) Then Continue For
            If (remainByte > 0) Then
                byteSampleCnt += 1
                Dim ByteArray As Byte() = CType(Await (BigDataList(i)), Byte())

                If IsNothing(ByteArray) Then
                    DBG("Data is nothing", True)
                    Return
                End If
                temp = ByteArray.ToList()
                ' Leading bytes are trimmed from the first block only, and the last block is cut
                ' at remainByte. In the example, 192 bytes are read, 16 are dropped and 120 are
                ' kept.
                If (mask <> 0) Then
                    temp.RemoveRange(0, mask)
                    mask = 0
                End If
                If (temp.Count >= remainByte) Then
                    byteTmp.AddRange(temp.GetRange(0, remainByte))
                    remainByte = 0
                Else
                    byteTmp.AddRange(temp)
                    remainByte -= temp.Count
                End If
            End If
        Next

        If (grabing = False) Then Return
        Dim byteCnt As Integer = 0
        Dim sampleCnt As Integer = 0
        Dim bigData As New BigDataBuffer
        Dim singleArray As Single()
        ReDim bigData.Data(channelCount - 1)
        For i = 0 To channelCount - 1
            ReDim singleArray((txCount \ channelCount) - 1)
            bigData.Data(i) = singleArray
        Next
        Dim outByteArray As Byte()
        outByteArray = byteTmp.ToArray
        ' The bytes are sample-major: one float per channel, then the next sample. With DataCnt 30
        ' and ChCnt 3, each channel gets 10 values, taken 12 bytes at a time.
        While (byteCnt + channelCount * 4 <= sampleByted) AndAlso (grabing = True)
            For i = 0 To channelCount - 1
                bigData.Data(i)(sampleCnt) = BitConverter.ToSingle(outByteArray, byteCnt)
                byteCnt += 4
            Next
            sampleCnt += 1
        End While

        If (grabing = True) Then
            RaiseEvent NewBigData(bigData)
        End If

        System.Threading.Interlocked.Exchange(grabing, False)
    End Function

    ''' <summary>
    ''' Reads ceil(DataCnt / 64) blocks and appends each one whole, so the result is not cut back to
    ''' DataCnt. A request for 200 bytes makes 4 reads and reports 25, 50, 75 and 100.
    ''' </summary>
    Private Async Function GrabEMTable(ByVal param As BigDataParam) As Task
        Dim bufferSize = param.DataCnt
        Dim txCount As UInteger = param.DataCnt
        Dim retByte As Byte()
        Start_Flag = True
        RaiseEvent BigDataProgress(0)
        Dim tempByte As New List(Of Byte)
        ' The count is rounded up to whole blocks, so 640 bytes gives 10 reads (i = 0..9). Indices of 128
        ' and above wrap onto the same 0x233201 base.
        For i As Double = 0 To Math.Ceiling(txCount / 64) - 1
            If (i < 128) Then
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233201 + i))
            Else
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233201 + (i Mod 128)))
            End If
            RaiseEvent BigDataProgress(Math.Floor(((i) + 1) / Math.Ceiling((txCount) / 64) * 100))
            ' If Start_Flag is cleared elsewhere, the method returns here and EMTableData is not
            ' raised.
            If (Start_Flag = False) Then Return
        Next
        retByte = tempByte.ToArray
        RaiseEvent EMTableData(retByte)
        Start_Flag = False
    End Function

    ''' <summary>
    ''' Reads the first 128 blocks from one base address and the next 128 from a second. Indices
    ''' from 256 up read nothing and report no progress.
    ''' </summary>
    Private Async Function GrabVMCode(ByVal param As BigDataParam) As Task
        Dim bufferSize = param.DataCnt
        Dim txCount As UInteger = param.DataCnt
        Dim retByte As Byte()
        Start_Flag = True
        RaiseEvent BigDataProgress(0)
        Dim tempByte As New List(Of Byte)
        For i As Double = 0 To Math.Ceiling(txCount / 64) - 1
            If (i < 128) Then
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233301 + i))
                RaiseEvent BigDataProgress(Math.Floor(((i) + 1) / Math.Ceiling((txCount) / 64) * 100))
            ElseIf (i < 256) Then
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233401 + (i Mod 128)))
                RaiseEvent BigDataProgress(Math.Floor(((i) + 1) / Math.Ceiling((txCount) / 64) * 100))
            End If
            If (Start_Flag = False) Then Return
        Next
        retByte = tempByte.ToArray
        For i As Integer = 0 To retByte.Length - 1
            If retByte(i) < 0 Then
                DBG("i = " & i & " value = " & retByte(i), True)
            End If
        Next

        ' An exception thrown by a VMCodeData handler is logged here, so Start_Flag is still
        ' cleared afterwards.
        Try
            RaiseEvent VMCodeData(retByte)
        Catch ex As Exception
            DBG(ex.Message, True)
        End Try
        DBG("askVMcode = true", True)
        Start_Flag = False


    End Function
    ''' <summary>
    ''' Uses the same two base addresses and the same block layout as GrabVMCode, but delivers the
    ''' bytes through ILByteData.
    ''' </summary>
    Private Async Function GrabILByteCode(ByVal param As BigDataParam) As Task
        Dim bufferSize = param.DataCnt
        Dim txCount As UInteger = param.DataCnt
        Dim retByte As Byte()
        Start_Flag = True
        RaiseEvent BigDataProgress(0)
        Dim tempByte As New List(Of Byte)
        For i As Double = 0 To Math.Ceiling(txCount / 64) - 1
            If (i < 128) Then
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233301 + i))
                RaiseEvent BigDataProgress(Math.Floor(((i) + 1) / Math.Ceiling((txCount) / 64) * 100))
            ElseIf (i < 256) Then
                tempByte.AddRange(Await ModuleDataReader.GetValueAsync(&H233401 + (i Mod 128)))
                RaiseEvent BigDataProgress(Math.Floor(((i) + 1) / Math.Ceiling((txCount) / 64) * 100))
            End If
            If (Start_Flag = False) Then Return
        Next
        retByte = tempByte.ToArray

        RaiseEvent ILByteData(retByte)
        Start_Flag = False

    End Function
End Module
