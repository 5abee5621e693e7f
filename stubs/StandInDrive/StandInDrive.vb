' A plain stand-in for the drive: it answers RS232Agent's frames from ComLib's ODTable over a pseudo-terminal.
Imports System.IO.Ports

''' <summary>
''' Usage: mono StandInDrive.exe &lt;pty path&gt; [fault code [seconds before it]] [--newer]. Opens the
''' pty with COM_SerialPort, answers every Read, ReadSegment and Write frame from a store of values
''' keyed by index, sends the heartbeat frame on its own, and runs the drive tasks of DriveTasks.vb
''' every 200 ms.
''' </summary>
Public Module StandInDrive
    Private port As COM_SerialPort
    Private ReadOnly table As ODTable = ODTable.Instance
    ''' <summary>
    ''' The bytes of each entry that was written or seeded; every other entry reads as zeros.
    ''' </summary>
    Private ReadOnly store As New Concurrent.ConcurrentDictionary(Of UInteger, Byte())
    Private ReadOnly started As DateTime = DateTime.Now
    Private tasks As Timer
    ''' <summary>
    ''' Where the next segment of each DOMAIN entry being read starts.
    ''' </summary>
    Private ReadOnly segmentAt As New Dictionary(Of UInteger, Integer)

    Private Const READ_ As Byte = &H1, WRITE_ As Byte = &H2, READ_OK As Byte = &H4, READ_SEGMENT As Byte = &H5, WRITE_OK As Byte = &H8
    Private Const OD_NOT_EXIST As Byte = &H30, SUB_INDEX_ERROR As Byte = &H50, PERMISSION As Byte = &H70
    Private Const SIN_PHASE_ERROR As Double = 0.2

    Public Sub Main(args As String())
        Dim newer = args.Contains("--newer")
        args = args.Where(Function(a) a <> "--newer").ToArray()
        If args.Length < 1 Then
            Console.Error.WriteLine("Usage: mono StandInDrive.exe <pty path> [fault code [seconds before it]] [--newer]")
            Environment.Exit(2)
        End If
        ' Started together with socat, the link may take a moment to appear.
        Dim until = DateTime.Now.AddSeconds(5)
        While Not IO.File.Exists(args(0)) AndAlso DateTime.Now < until
            Thread.Sleep(50)
        End While
        port = New COM_SerialPort(args(0), 115200, Parity.None, 8, StopBits.One)
        AddHandler port.SerialPortErrorReceived, Sub(s, msg) Console.Error.WriteLine(msg)
        port.Open()
        DriveTasks.Seed(If(args.Length > 1, Convert.ToUInt16(args(1), 16), 0US), If(args.Length > 2, CDbl(args(2)), 0))
        If newer Then DriveTasks.SeedNewer()
        Dim beating As New Thread(AddressOf Beat) With {.IsBackground = True}
        beating.Start()
        tasks = New Timer(Sub() DriveTasks.Tick(), Nothing, 200, 200)
        Receive()
    End Sub

#Region "Entries"
    Public Function EntryType(index As UInteger) As ODTable.DType
        Dim types = table.Index_LUT(CInt(index >> 8)).DataType
        Dim subIndex = CInt(index And &HFF)
        If types Is Nothing OrElse subIndex >= types.Length Then Return ODTable.DType.Datatype_Null
        Return types(subIndex)
    End Function

    ''' <summary>
    ''' Bytes on the wire for a type; -1 where the entry is as long as its stored bytes (String,
    ''' DOMAIN, LOG, Script, Func).
    ''' </summary>
    Private Function Width(t As ODTable.DType) As Integer
        Select Case t
            Case ODTable.DType.Datatype_u8, ODTable.DType.Datatype_i8 : Return 1
            Case ODTable.DType.Datatype_u16, ODTable.DType.Datatype_i16, ODTable.DType.Datatype_Char : Return 2
            Case ODTable.DType.Datatype_u32, ODTable.DType.Datatype_i32, ODTable.DType.Datatype_float : Return 4
            Case ODTable.DType.Datatype_bulk : Return 64
            Case Else : Return -1
        End Select
    End Function

    ''' <summary>
    ''' The stored bytes cut or padded with zeros to the entry's width.
    ''' </summary>
    Public Function Stored(index As UInteger) As Byte()
        Dim bytes As Byte() = Nothing
        If Not store.TryGetValue(index, bytes) Then bytes = New Byte() {}
        Dim w = Width(EntryType(index))
        If w < 0 Then Return bytes
        Dim fixedBytes(w - 1) As Byte
        Array.Copy(bytes, fixedBytes, Math.Min(w, bytes.Length))
        Return fixedBytes
    End Function

    ''' <summary>
    ''' A numeric entry's value, signed where its type is, 0 until written.
    ''' </summary>
    Public Function Value(index As UInteger) As Double
        Dim t = EntryType(index)
        Dim b = Stored(index)
        Dim w = Width(t)
        If t = ODTable.DType.Datatype_float Then Return BitConverter.ToSingle(b, 0)
        If w < 1 OrElse w > 4 Then Return 0
        Dim v As Long = 0
        For i = w - 1 To 0 Step -1
            v = (v << 8) Or b(i)
        Next
        If (t = ODTable.DType.Datatype_i8 OrElse t = ODTable.DType.Datatype_i16 OrElse t = ODTable.DType.Datatype_i32) AndAlso b(w - 1) >= 128 Then v -= 1L << (8 * w)
        Return v
    End Function

    ''' <summary>
    ''' Stores a value in the form of the entry's type: a number as its little-endian bytes, a
    ''' String as ASCII, anything else as the Byte() given.
    ''' </summary>
    Public Sub Put(index As UInteger, val As Object)
        Dim t = EntryType(index)
        Select Case t
            Case ODTable.DType.Datatype_float
                store(index) = BitConverter.GetBytes(CSng(val))
            Case ODTable.DType.Datatype_String
                store(index) = Text.Encoding.ASCII.GetBytes(CStr(val))
            Case Else
                If TypeOf val Is Byte() Then
                    store(index) = val
                Else
                    store(index) = BitConverter.GetBytes(CLng(val)).Take(Math.Max(Width(t), 0)).ToArray()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 0 when the request may go on, else the error code: no such index (no subindex of it has a
    ''' type), no such subindex, or a write to a read-only entry.
    ''' </summary>
    Private Function Check(index As UInteger, access As Byte) As Byte
        Dim cell = table.Index_LUT(CInt(index >> 8))
        If cell.DataType Is Nothing OrElse cell.DataType.All(Function(t) t = ODTable.DType.Datatype_Null) Then Return OD_NOT_EXIST
        If EntryType(index) = ODTable.DType.Datatype_Null Then Return SUB_INDEX_ERROR
        If access = WRITE_ AndAlso cell.R_W(CInt(index And &HFF)) = ODTable.R_WType.RO Then Return PERMISSION
        Return 0
    End Function
#End Region

#Region "Frames"
    ''' <summary>
    ''' Collects bytes into frames (head ':' or ';', MSB, LSB, Sub, Access, Len, Data, CRC0,
    ''' CRC1) and answers each whose CRC over the bytes after the head checks.
    ''' </summary>
    Private Sub Receive()
        Dim buf(1023) As Byte
        Dim rx As New List(Of Byte)
        Do
            Dim n = port.Read(buf, 0, buf.Length)
            If n = 0 Then
                Thread.Sleep(1)
                Continue Do
            End If
            If BootLoader.Heard(port, buf.Take(n).ToArray()) Then Continue Do
            rx.AddRange(buf.Take(n))
            Do
                Dim head = rx.FindIndex(Function(b) b = &H3A OrElse b = &H3B)
                If head < 0 Then
                    rx.Clear()
                    Exit Do
                End If
                rx.RemoveRange(0, head)
                If rx.Count < 6 OrElse rx.Count < 8 + rx(5) Then Exit Do
                Dim frame = rx.GetRange(0, 8 + rx(5)).ToArray()
                Dim crc = RS232_CRC.CRC(frame, 1, frame.Length - 3)
                If crc(0) = frame(frame.Length - 2) AndAlso crc(1) = frame(frame.Length - 1) Then
                    rx.RemoveRange(0, frame.Length)
                    Answer(frame)
                Else
                    rx.RemoveAt(0)
                End If
            Loop
        Loop
    End Sub

    Private Sub Answer(frame As Byte())
        Dim index = CUInt(frame(1)) << 16 Or CUInt(frame(2)) << 8 Or frame(3)
        Dim access = frame(4)
        Dim err = Check(index, access And &HF)
        If err <> 0 Then
            Send(index, err Or (access And &HF), New Byte() {})
            Return
        End If
        Select Case access
            Case READ_, READ_SEGMENT
                DriveTasks.BeforeRead(index)
                Dim bytes = Stored(index)
                If EntryType(index) = ODTable.DType.Datatype_DOMAIN Then
                    ' One 64-byte segment a request, from where the last ended: ReadSegment while more
                    ' follow, ReadOK for the last, after which the next request starts again.
                    Dim offset = If(segmentAt.ContainsKey(index), segmentAt(index), 0)
                    segmentAt(index) = If(bytes.Length - offset > 64, offset + 64, 0)
                    Send(index, If(segmentAt(index) > 0, READ_SEGMENT, READ_OK), bytes.Skip(offset).Take(64).ToArray())
                Else
                    Send(index, READ_OK, bytes)
                End If
            Case WRITE_
                store(index) = frame.Skip(6).Take(frame(5)).ToArray()
                Send(index, WRITE_OK, New Byte() {})
                DriveTasks.Written(index)
        End Select
    End Sub

    ''' <summary>
    ''' Sends one frame: ':' then MSB, LSB, Sub, Access, Len (one byte), the data and the CRC.
    ''' </summary>
    Public Sub Send(index As UInteger, access As Byte, data As Byte())
        data = data.Take(255).ToArray()
        Dim body = New Byte() {CByte(index >> 16), CByte((index >> 8) And &HFF), CByte(index And &HFF), access, CByte(data.Length)}.Concat(data).ToArray()
        Dim frame = New Byte() {&H3A}.Concat(body).Concat(RS232_CRC.CRC(body, 0, body.Length)).ToArray()
        SyncLock port
            port.Write(frame, 0, frame.Length)
        End SyncLock
    End Sub
#End Region

#Region "Heartbeat"
    ''' <summary>
    ''' Sends HB_Buf from the start, at HbDivRatio ms while HbControl is Start and channels are
    ''' set, else at HbPeriodNoChannel ms (500 while unwritten); never slower than 500 ms, so the
    ''' host's 1000 ms connect wait and 4000 ms liveness check always see a frame.
    ''' </summary>
    Private Sub Beat()
        Do
            If Not BootLoader.Active Then Send(ODList.HB_Buf, READ_OK, HeartbeatData())
            Dim period = If(Value(ODList.HbControl) = 1 AndAlso Value(ODList.HbChsCount) > 0, Value(ODList.HbDivRatio), Value(ODList.HbPeriodNoChannel))
            Thread.Sleep(CInt(If(period <= 0, 500, Math.Min(Math.Max(period, 10), 500))))
        Loop
    End Sub

    ''' <summary>
    ''' STW u32; the VM word (pause bit 15, step number) only while the VM runs (STW bit 8); Delay
    ''' u16, the heartbeat periods since the last frame (1: Scope steps its time axis by it); then
    ''' each of the eight slots' source value in the width ModuleHeartBeat's ChTable gives it: a
    ''' sine, one period per second, shifted by slot; but the encoder's raw sine and cosine (sources
    ''' 104 and 105, which the sin/cos and resolver calibrations record) are those of one angle, one
    ''' turn a second, the sine lagging by SIN_PHASE_ERROR radians (the calibration's model: cos =
    ''' O1 + a·cos θ, sin = O2 + a·sin(θ - phase)).
    ''' </summary>
    Private Function HeartbeatData() As Byte()
        Dim stw = DriveTasks.StatusWord()
        Dim data As New List(Of Byte)(BitConverter.GetBytes(stw))
        If (stw And (1UI << 8)) <> 0 Then data.AddRange(BitConverter.GetBytes(DriveTasks.VmWord()))
        data.AddRange(BitConverter.GetBytes(1US))
        Dim t = (DateTime.Now - started).TotalSeconds
        ' A sin/cos encoder's (EncoderType 1) raw signals are ADC counts around 2048; a resolver's centre on 0.
        Dim adc = If(Value(ODList.EncoderType) = 1, 2048, 0)
        For i = 0 To 7
            Dim src = CInt(Value(ODList.HbChsIndex + i))
            Dim wave = Math.Sin(2 * Math.PI * t + i)
            Select Case src
                Case 14 : data.AddRange(BitConverter.GetBytes(DriveTasks.ThetaElec(t)))
                Case 99 : data.AddRange(BitConverter.GetBytes(DriveTasks.HallCode(DriveTasks.ThetaElec(t))))
                Case 1 To 35 : data.AddRange(BitConverter.GetBytes(CSng(wave)))
                Case 40 To 59 : data.AddRange(BitConverter.GetBytes(CInt(wave * 1000)))
                Case 68, 69 : data.AddRange(BitConverter.GetBytes(CUInt(Math.Abs(wave) * 1000)))
                Case 79 To 85 : data.AddRange(BitConverter.GetBytes(CShort(wave * 1000)))
                Case 104 : data.AddRange(BitConverter.GetBytes(CShort(adc + 1000 * Math.Sin(2 * Math.PI * t - SIN_PHASE_ERROR))))
                Case 105 : data.AddRange(BitConverter.GetBytes(CShort(adc + 1000 * Math.Cos(2 * Math.PI * t))))
                Case 95 To 103, 106, 107 : data.AddRange(BitConverter.GetBytes(CUShort(Math.Abs(wave) * 1000)))
            End Select
        Next
        Return data.ToArray()
    End Function
#End Region

End Module
