' Runs a request and reply link to a device over a serial port, turning object-dictionary reads
' and writes into framed byte packets and turning decoded replies into events. Three worker
' threads form the pipeline: one copies port bytes into inQueue, one parses them into packets and
' dispatches them, and one takes requests from ResendQueue or outQueue and writes frames to the
' port. TempDIctionary tracks requests still waiting for a reply, keyed by object-dictionary
' index; a reply for that index frees the entry, while a timer re-queues unanswered ones and drops
' them after repeated tries. Open must run first and counts the link as up only after a valid
' packet arrives; further timers then close the link when packets stop or serial errors pile up,
' and Close undoes all of it.
Imports System.IO.Ports

Public Class RS232Agent
    Implements IDisposable

#Region " Win32 API "
    Private Declare Function ReleaseCapture Lib "user32" () As Long
    Private Declare Function timeGetTime Lib "winmm.dll" () As Long
#End Region

#Region " RS232_Packet Class "
    ''' <summary>
    ''' Holds one frame's fields, used both for outgoing requests and for the packet the decoder
    ''' fills byte by byte; HeadByte is only written on the sending side.
    ''' </summary>
    Public Class RS232_Packet
        Public HeadByte As Byte ' ':0x3A  ';':0x3B
        Public MSB As Byte
        Public LSB As Byte
        Public SubIndex As Byte
        Public Access As AccessFlag
        Public DataLength As UInt16
        Public Data As List(Of Byte)
        Public CRCBytes As List(Of Byte)
        ''' <summary>
        ''' Rebuilds the 24-bit object-dictionary index from its three bytes, e.g. MSB &amp;H20, LSB
        ''' &amp;H01, SubIndex &amp;H03 gives &amp;H200103; it is the key for TempDIctionary and the
        ''' value compared with ODList members.
        ''' </summary>
        Public ReadOnly Property ODIndex As UInt32
            Get
                Return Convert.ToUInt32(MSB) << 16 Or Convert.ToUInt32(LSB) << 8 Or Convert.ToUInt32(SubIndex)
            End Get
        End Property
        Public Sub New()
            Data = New List(Of Byte)
            CRCBytes = New List(Of Byte)
        End Sub
        ''' <summary>
        ''' Builds a multi-line hex dump of the fields for diagnostics; HeadByte and the CRC bytes
        ''' are left out.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As String = ""
            str &= "MSB: " & MSB.ToString("X2") & vbCrLf
            str &= "LSB: " & LSB.ToString("X2") & vbCrLf
            str &= "SubIndex: " & SubIndex.ToString("X2") & vbCrLf
            str &= "AccessFlag: " & Hex(Access) & vbCrLf
            str &= "DataLength: " & DataLength.ToString & vbCrLf
            str &= "Data: "
            For Each value As Byte In Data.ToArray
                str &= value.ToString("X02") & " "
            Next
            str &= vbCrLf
            Return str
        End Function
        ''' <summary>
        ''' Returns the frame body the decoder checks its CRC over: index bytes, access, a one-byte
        ''' length and the data, without the head byte or CRC, which matches the span
        ''' encodingAndSending feeds to the CRC on the way out.
        ''' </summary>
        Public Function GetBytes() As Byte()
            Dim tmp As New List(Of Byte)
            With tmp
                .Add(MSB)
                .Add(LSB)
                .Add(SubIndex)
                .Add(Access)
                ' DataLength is a UInt16 but goes in as a single byte, the same width as the
                ' length byte on the wire.
                .Add(DataLength)
                If DataLength > 0 Then
                    .AddRange(Data)
                End If
            End With
            Return tmp.ToArray
        End Function

    End Class

#End Region

    ''' <summary>
    ''' The low nibble holds the request or reply kind and the high nibble an error code;
    ''' packetHandler splits an error reply's access byte along that line. ReadSegment (&amp;H5)
    ''' equals Read or ReadOK, and WriteSegment (&amp;HA) equals Write or WriteOK.
    ''' </summary>
    Public Enum AccessFlag As Byte
        Read = &H1
        Write = &H2
        ReadOK = &H4
        WriteOK = &H8
        ReadSegment = &H5
        WriteSegment = &HA
        GenericError = &H10
        ODNotExist = &H30
        SubIndexError = &H50
        Permission = &H70
        PermissionDeviceState = &H90
        ParamValue = &HB0
        ParamLength = &HD0
        NoDataAvailable = &HF0
    End Enum
    Public Enum AskingStates
        sending = 0
        done = 1
    End Enum
    ''' <summary>
    ''' One state per byte position of an incoming frame, advanced by decodingHandler.
    ''' </summary>
    Private Enum RS232PktState
        RS232PktWaitStart
        RS232PktCommand1
        RS232PktCommand2
        RS232PktCommand3
        RS232PktAccess
        RS232PktDatalength
        RS232PktDatalength2
        RS232PktData
        RS232PktData2
        RS232PktCRC1
        RS232PktCRC2
    End Enum
    ' RS232 Tx/Rx Buffer
    Private sp As COM_SerialPort = Nothing
    ''' <summary>
    ''' Loop flags of the three worker threads; Close clears them and each thread exits at its next
    ''' loop test.
    ''' </summary>
    Private receiving As Boolean = False
    Private decoding As Boolean = False
    Private encoding As Boolean = False
    Private connected As Boolean = False

    Private rcvThread As Threading.Thread = Nothing
    Private decodeThread As Threading.Thread = Nothing
    Private encodeThread As Threading.Thread = Nothing

    ''' <summary>
    ''' inQueue carries raw received bytes from the receive thread to the decode thread; outQueue
    ''' holds new requests and ResendQueue holds requests to send again, which the encode thread
    ''' takes first whenever it is not empty.
    ''' </summary>
    Private inQueue As New Concurrent.ConcurrentQueue(Of Byte)
    Private outQueue As New Concurrent.ConcurrentQueue(Of RS232_Packet)
    Private ResendQueue As New Concurrent.ConcurrentQueue(Of RS232_Packet)

    ''' <summary>
    ''' Set by the encode thread around each port write; encodingHandler waits while it is set.
    ''' </summary>
    Private sendingFlag As Boolean = False
    ''' <summary>
    ''' Mirrors TempDIctionary.Count after each change so the encode loop can compare it with
    ''' packetLimit.
    ''' </summary>
    Private currentCount As Integer = 0
    Private rs232_state As RS232PktState = RS232PktState.RS232PktWaitStart
    ''' <summary>
    ''' Values in milliseconds: checkerInterval is the no-traffic timeout, resendPeriod the tick of
    ''' the resend timer, and RESENDPERIOD_ the fixed wait given to most new in-flight entries even
    ''' when resendPeriod is changed. MaxResnedTimes caps resends before a request times out.
    ''' </summary>
    Private checkerInterval As Integer = 4000
    Private RESENDPERIOD_ As Integer = 400
    Private resendPeriod As Integer = 400
    Private MaxResnedTimes As Integer = 20
    Private statusChecker As Threading.Timer = Nothing
    ''' <summary>
    ''' Counts CRC-valid packets since the last packetCheck tick; zero at a tick means the link is
    ''' treated as lost.
    ''' </summary>
    Private packetCounter As Integer = 0
    Private resendAutoEvent As New Threading.AutoResetEvent(False)

    Private currentIndex As UInt32 = 0
    Private table As ODTable = ODTable.Instance

    ''' <summary>
    ''' faultEvent lets the port error handler end Open's 500 ms wait after an open failure;
    ''' connectEvent is set by the decoder on each valid packet and ends Open's 1000 ms wait.
    ''' </summary>
    Private faultEvent As New Threading.ManualResetEvent(False)
    Private connectEvent As New Threading.ManualResetEvent(False)
    ''' <summary>
    ''' Number of requests allowed in flight at once; the encode loop stops taking new requests from
    ''' outQueue once currentCount reaches it, though resends still go out.
    ''' </summary>
    Private PACKETLIMIT_ As Integer = 5
    Private packetLimit As Integer = PACKETLIMIT_
    Private packetSendingTimer As Threading.Timer
    ''' <summary>
    ''' In-flight requests, at most one per index, with their resend timing; an entry is added when
    ''' a request is taken for sending and removed when a valid reply for that index arrives, on
    ''' timeout, or by clearRequestControl.
    ''' </summary>
    Private TempDIctionary As Concurrent.ConcurrentDictionary(Of ODList, TempDicContain) = New Concurrent.ConcurrentDictionary(Of ODList, TempDicContain)

    ''' <summary>
    ''' Error score per serial error kind, keyed by the seven names Open seeds; the error handler
    ''' adds 10 per event and serialErrorCheck removes 10 per second.
    ''' </summary>
    Private serialErrorCounter As New Concurrent.ConcurrentDictionary(Of String, Integer)
    Private serialErrorChecker As Threading.Timer = Nothing

#Region " Public Members of RS232 Agent "
    Public ReadOnly Property IsConnected As Boolean
        Get
            Return connected
        End Get
    End Property
    ''' <summary>
    ''' Changing it reschedules a running statusChecker so both the next check and the period use
    ''' the new value.
    ''' </summary>
    Public Property CHECKER_INTERVAL As Integer
        Get
            Return checkerInterval
        End Get
        Set(value As Integer)
            Threading.Interlocked.Exchange(checkerInterval, value)
            If Not IsNothing(statusChecker) Then
                statusChecker.Change(checkerInterval, checkerInterval)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Changing it restarts a running resend timer with a 100 ms delay; the decrement in
    ''' ResendPacketCheck reads this same value, so entry countdowns stay in step with the tick.
    ''' </summary>
    Public Property RESEND_PERIOD As Integer
        Get
            Return resendPeriod
        End Get
        Set(value As Integer)
            Threading.Interlocked.Exchange(resendPeriod, value)
            If Not IsNothing(packetSendingTimer) Then
                packetSendingTimer.Change(100, resendPeriod)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read by the encode loop on every pass, so a new limit applies at once.
    ''' </summary>
    Public Property PACKET_LIMIT As Integer
        Get
            Return packetLimit
        End Get
        Set(value As Integer)
            Threading.Interlocked.Exchange(packetLimit, value)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Events are raised on whichever thread does the work: reply events from the decode thread and
    ''' timeouts from the resend timer, so a slow handler delays the processing that follows it.
    ''' </summary>
    Public Event NewData(index As ODList, val As Object)
    Public Event WriteOK(index As ODList)
    Public Event NewSegment(index As ODList, val As Object, flag As Boolean)
    Public Event NewSegmentRaw(index As ODList, val As Object, flag As Boolean)
    Public Event HeartData(val As Byte())
    Public Event ErrorMessage(index As ODList, msg As String)
    Public Event RS232ErrorReceived(msg As String)
    Public Event StatusChanged(flag As Boolean, manual As Boolean)
    Public Event AgentMsg(str As String)
    Public Event RxUse(int As Integer)
    Public Event TxUse(int As Integer)
    Public Event OutQcount(int As Integer)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Lazy, thread-safe shared instance; the public constructor still allows separate agents.
    ''' </summary>
    Private Shared ReadOnly _instance As New Lazy(Of RS232Agent)(Function() New RS232Agent, Threading.LazyThreadSafetyMode.ExecutionAndPublication)
    Public Shared ReadOnly Property Instance() As RS232Agent
        Get
            Return _instance.Value
        End Get
    End Property
    Private disposedValue As Boolean ' To detect redundant calls
#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Closes the link only on the first explicit dispose; later calls find disposedValue set
        ' and do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                Close()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Starts the link in a fixed order: reset timing to defaults, seed the error counters, open
    ''' the port, start the timers and worker threads, then wait for proof that the device is
    ''' talking. Calling it again while a port exists skips opening and reuses running threads, but
    ''' still recreates both the resend and error timers.
    ''' </summary>
    Public Sub Open(comName As String,
                    baudrate As UInt32)
        ' Resets the checker interval to 4000 ms and the resend period to 400 ms before any timer
        ' is created.
        SetCIAndRP()
        If String.IsNullOrEmpty(comName) Then
            RaiseEvent RS232ErrorReceived("Argument Exception")
        Else
            ' Exactly these seven keys must exist, since serialErrorCheck does nothing unless the
            ' count is 7.
            serialErrorCounter.Clear()
            serialErrorCounter.TryAdd("Read", 0)
            serialErrorCounter.TryAdd("Write", 0)
            serialErrorCounter.TryAdd("Frame", 0)
            serialErrorCounter.TryAdd("Overrun", 0)
            serialErrorCounter.TryAdd("RXOver", 0)
            serialErrorCounter.TryAdd("RXParity", 0)
            serialErrorCounter.TryAdd("TXFull", 0)

            If sp Is Nothing Then
                ' Open Serial Port
                sp = New COM_SerialPort(comName, CInt(baudrate), Parity.None, 8, StopBits.One)
                AddHandler sp.SerialPortErrorReceived, AddressOf sp_SerialPortErrorReceived
                faultEvent.Reset()
                sp.Open()
                ' An "Open" error from the port sets faultEvent and closes the agent, so Open
                ' stops here; with no error within 500 ms it carries on.
                If faultEvent.WaitOne(500) Then
                    Exit Sub
                End If
            End If

            If packetSendingTimer IsNot Nothing Then packetSendingTimer.Dispose()
            packetSendingTimer = New Threading.Timer(New Threading.TimerCallback(AddressOf ResendPacketCheck), Nothing, 10, RESEND_PERIOD)
            If serialErrorChecker IsNot Nothing Then serialErrorChecker.Dispose()
            serialErrorChecker = New Threading.Timer(New Threading.TimerCallback(AddressOf serialErrorCheck), Nothing, 200, 1000)

            ' The decoder state is reset before its thread starts so a fresh link never resumes a
            ' half-read frame.
            If decodeThread Is Nothing Then
                rs232_state = RS232PktState.RS232PktWaitStart
                decodeThread = New Threading.Thread(AddressOf decodingHandler)
                decoding = True
                decodeThread.Start()
            End If

            ' Start Receive Thread
            If rcvThread Is Nothing Then
                Threading.Interlocked.Exchange(receiving, True)
                rcvThread = New Threading.Thread(AddressOf receivingHandler)
                rcvThread.Start()
            End If

            If encodeThread Is Nothing Then
                Threading.Interlocked.Exchange(encoding, True)
                encodeThread = New Threading.Thread(AddressOf encodingHandler)
                encodeThread.Start()
            End If


            ' Init Status
            Threading.Interlocked.Exchange(packetCounter, 0)
            ' Send drops requests while connected is False, so only bytes the device sends on its
            ' own, or a CutInLine Write, can set connectEvent within this second; without one the
            ' agent closes itself as not manually closed.
            connectEvent.Reset()
            If connectEvent.WaitOne(1000) Then
                ' connected becomes True only if packets were counted since the counter was reset.
                Threading.Interlocked.Exchange(connected, (packetCounter > 0))
                RaiseEvent StatusChanged(connected, False)
            Else
                RaiseEvent AgentMsg("No packet received.")
                RaiseEvent RS232ErrorReceived("No packet received")
                Close(False)
                Exit Sub
            End If
            ' The timer fires at once and then every CHECKER_INTERVAL ms; its first call sees the
            ' packets counted above.
            If statusChecker Is Nothing Then
                statusChecker = New Threading.Timer(New Threading.TimerCallback(AddressOf packetCheck), Nothing, 0, CHECKER_INTERVAL)
            End If
            ' Removing before adding keeps one subscription per handler when Open runs more than
            ' once.
            RemoveHandler sp.RxBuffInfo, New COM_SerialPort.RxBuffInfoEventHandler(AddressOf RXusage)
            AddHandler sp.RxBuffInfo, New COM_SerialPort.RxBuffInfoEventHandler(AddressOf RXusage)
            RemoveHandler sp.TxBuffInfo, New COM_SerialPort.TxBuffInfoEventHandler(AddressOf TXusage)
            AddHandler sp.TxBuffInfo, New COM_SerialPort.TxBuffInfoEventHandler(AddressOf TXusage)

        End If
    End Sub
    ''' <summary>
    ''' Tears everything down: status timer first so packetCheck cannot fire mid-close, then the
    ''' worker threads, queues, port, other timers and counters, and finally reports StatusChanged
    ''' with connected already False. It is also called from timer callbacks and the port error
    ''' handler, with manualClosed telling listeners whether the user asked for it.
    ''' </summary>
    Public Sub Close(Optional manualClosed As Boolean = True)
        If statusChecker IsNot Nothing Then
            statusChecker.Dispose()
            statusChecker = Nothing
        End If
        Threading.Interlocked.Exchange(packetCounter, 0)
        Threading.Interlocked.Exchange(connected, False)
        If Not (rcvThread Is Nothing) Then
            Threading.Interlocked.Exchange(receiving, False)

            ' Each thread gets at most 100 ms to see its flag and exit; the reference is dropped
            ' either way.
            rcvThread.Join(100)
            rcvThread = Nothing
        End If

        If Not (decodeThread Is Nothing) Then
            Threading.Interlocked.Exchange(decoding, False)
            decodeThread.Join(100)
            decodeThread = Nothing
        End If

        If Not (encodeThread Is Nothing) Then
            Threading.Interlocked.Exchange(encoding, False)
            encodeThread.Join(100)
            encodeThread = Nothing
        End If
        ' Queues are drained after the threads are told to stop, so the workers are not meant to
        ' refill them.
        Do While Not outQueue.IsEmpty
            Dim dumpPacket As RS232_Packet = Nothing
            outQueue.TryDequeue(dumpPacket)
        Loop
        Do While Not ResendQueue.IsEmpty
            Dim dumpPacket As RS232_Packet = Nothing
            ResendQueue.TryDequeue(dumpPacket)
        Loop
        Do While Not inQueue.IsEmpty
            Dim dump As Byte = Nothing
            inQueue.TryDequeue(dump)
        Loop

        If sp IsNot Nothing Then
            ' Detaching the handler first means errors raised while closing do not call back into
            ' Close.
            RemoveHandler sp.SerialPortErrorReceived, AddressOf sp_SerialPortErrorReceived
            Try

                sp.Close()
            Catch ex As Exception
                Trace.WriteLine(ex.Message)
            End Try


            sp = Nothing
        End If

        If Not IsNothing(packetSendingTimer) Then
            packetSendingTimer.Dispose()
            packetSendingTimer = Nothing
        End If
        If Not IsNothing(serialErrorChecker) Then
            serialErrorChecker.Dispose()
            serialErrorChecker = Nothing
        End If
        ' With the counters cleared, serialErrorCheck skips its work, since it needs all seven
        ' keys.
        serialErrorCounter.Clear()
        Me.clearReceiveControl()
        Me.clearRequestControl()

        currentCount = 0
        RaiseEvent StatusChanged(connected, manualClosed)
    End Sub
    ''' <summary>
    ''' Splits the index into its three bytes, e.g. &amp;H200103 gives MSB &amp;H20, LSB &amp;H01,
    ''' SubIndex &amp;H03, and queues a read with no data. A read for an index already in flight as
    ''' a read is not queued again; one in flight with another access, such as a write, is.
    ''' </summary>
    Public Sub Read(index As ODList)
        Dim pkt As New RS232_Packet
        pkt.HeadByte = &H3A
        pkt.MSB = CType(index, UInt32) >> 16
        pkt.LSB = CType(index, UInt32) >> 8 And &HFF
        pkt.SubIndex = CType(index, UInt32) And &HFF
        pkt.Access = AccessFlag.Read
        pkt.DataLength = 0
        If Not TempDIctionary.ContainsKey(pkt.ODIndex) Then
            Send(pkt)
        Else
            If TempDIctionary.ContainsKey(pkt.ODIndex) AndAlso Not TempDIctionary(pkt.ODIndex).RS232Class.Access = pkt.Access Then
                Send(pkt)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Queues a segmented read for the index with no data, without the in-flight check Read does.
    ''' </summary>
    Public Sub ReadSegment(index As ODList)
        Dim pkt As New RS232_Packet
        pkt.HeadByte = &H3A
        pkt.MSB = CType(index, UInt32) >> 16
        pkt.LSB = CType(index, UInt32) >> 8 And &HFF
        pkt.SubIndex = CType(index, UInt32) And &HFF
        pkt.Access = AccessFlag.ReadSegment
        pkt.DataLength = 0

        Send(pkt)
    End Sub
    ''' <summary>
    ''' Encodes the value by the data type the OD table gives for the index, then either queues it
    ''' normally or, with CutInLine, puts it straight into the in-flight set and ResendQueue so it
    ''' bypasses outQueue, the packet limit and the connected check.
    ''' </summary>
    Public Sub Write(index As ODList, value As Object, Optional CutInLine As Boolean = False)
        Dim pkt As New RS232_Packet
        pkt.HeadByte = &H3A
        pkt.MSB = CType(index, UInt32) >> 16
        pkt.LSB = CType(index, UInt32) >> 8 And &HFF
        pkt.SubIndex = CType(index, UInt32) And &HFF
        pkt.Access = AccessFlag.Write
        Dim dtype As ODTable.DType = ODTable.DType.Datatype_Null
        Try
            ' The table is looked up by the upper 16 bits of the index and the data type by the
            ' sub-index; a failed lookup raises ErrorMessage "Undefined" and sends nothing.
            dtype = table.Index_LUT((CType(index, UInt32) >> 8)).DataType(CType((index) And &HFF, Integer))
        Catch ex As Exception
            RaiseEvent ErrorMessage(index, "Undefined")
            Exit Sub
        End Try


        Select Case dtype
            Case ODTable.DType.Datatype_i8
                pkt.DataLength = 1
                ' A signed byte becomes its two's-complement byte through its hex text, e.g. -56
                ' gives "C8" and then 200.
                Dim valueI8 = CType(value, SByte)
                Dim hex = Microsoft.VisualBasic.Hex(valueI8)
                Dim byteI8 = Convert.ToByte(hex, 16)
                pkt.Data.Add(byteI8)
            Case ODTable.DType.Datatype_u8
                pkt.DataLength = 1
                Dim valueU8 = CType(value, Byte)
                pkt.Data.Add(valueU8)
            Case ODTable.DType.Datatype_Char
                pkt.DataLength = 2
                Dim valueCh = CType(value, Char)
                ' BitConverter writes the platform's byte order, little-endian on x86 and x64,
                ' e.g. a UInt16 of &H1234 goes out as 34 12; packetHandler reads replies back the
                ' same way.
                pkt.Data.AddRange(BitConverter.GetBytes(valueCh))
            Case ODTable.DType.Datatype_i16
                pkt.DataLength = 2
                Dim value16 = CType(value, Int16)
                pkt.Data.AddRange(BitConverter.GetBytes(value16))
            Case ODTable.DType.Datatype_u16
                pkt.DataLength = 2
                Dim valueU16 = CType(value, UInt16)
                pkt.Data.AddRange(BitConverter.GetBytes(valueU16))
            ' A Datatype_Null entry is sent as a 4-byte Int32.
            Case ODTable.DType.Datatype_i32, ODTable.DType.Datatype_Null
                pkt.DataLength = 4
                Dim i32 = CType(value, Int32)
                pkt.Data.AddRange(BitConverter.GetBytes(i32))
            Case ODTable.DType.Datatype_u32
                pkt.DataLength = 4
                Dim u32 = CType(value, UInt32)
                pkt.Data.AddRange(BitConverter.GetBytes(u32))
            Case ODTable.DType.Datatype_float
                pkt.DataLength = 4
                Dim singleValue = CType(value, Single)
                pkt.Data.AddRange(BitConverter.GetBytes(singleValue))
            Case ODTable.DType.Datatype_bulk
                ' The length field is fixed at 64; encodingAndSending sizes the frame from it, so
                ' a shorter array is padded with zero bytes.
                pkt.DataLength = 64
                Dim bytesbulk As Byte() = CType(value, Byte())
                pkt.Data.AddRange(bytesbulk)
            Case ODTable.DType.Datatype_Script
                ' Script data is the only case marked with the &H3B head byte.
                pkt.HeadByte = &H3B
                pkt.DataLength = CType(value, Object()).Length
                pkt.Data.AddRange(CType(value, Object()))
            Case ODTable.DType.Datatype_String
                ' ASCII gives one byte per character, so the string length equals the byte count.
                pkt.DataLength = CType(value, String).Length
                Dim ASCIIEnc As New System.Text.ASCIIEncoding
                pkt.Data.AddRange(ASCIIEnc.GetBytes(value))
        End Select

        If CutInLine Then
            ' Both locks are held so ResendPacketCheck and the decoder see the new entry and its
            ' queue slot together.
            SyncLock TempDIctionary
                SyncLock ResendQueue
                    Dim packetWaitTime As Integer = 0
                    ' PT_List0 requests get a 2000 ms wait before resending, index 1 gets none,
                    ' and everything else gets the fixed 400 ms.
                    Select Case index
                        Case ODList.PT_List0, ODList.PT_List0_Cmd
                            packetWaitTime = 2000
                        Case 1
                        Case Else
                            packetWaitTime = Me.RESENDPERIOD_
                    End Select
                    ' TryAdd keeps any entry already in flight for this index, and the lines below
                    ' then queue that existing packet rather than the new one.
                    TempDIctionary.TryAdd(pkt.ODIndex, New TempDicContain With {.RS232Class = pkt, .TimeCount = packetWaitTime, .ResendCount = 0, .packetWaitTime = packetWaitTime})
                    Threading.Interlocked.Exchange(currentCount, TempDIctionary.Count)
                    If Not ResendQueue.Contains(TempDIctionary(pkt.ODIndex).RS232Class) Then
                        ResendQueue.Enqueue(TempDIctionary(pkt.ODIndex).RS232Class)
                    End If
                End SyncLock
            End SyncLock
        Else
            Me.Send(pkt)
        End If

    End Sub
    ''' <summary>
    ''' Zero restores the defaults of 4000 ms checks and a 400 ms resend tick; any other value sets
    ''' both to it, e.g. 1000 makes the link check and the resend tick run once a second. New
    ''' entries still wait the fixed RESENDPERIOD_.
    ''' </summary>
    Public Sub SetCIAndRP(Optional value As Integer = 0)
        If value = 0 Then
            Me.CHECKER_INTERVAL = 4000
            Me.RESEND_PERIOD = RESENDPERIOD_
        Else

            Me.CHECKER_INTERVAL = value
            Me.RESEND_PERIOD = value
        End If

    End Sub
    ''' <summary>
    ''' Zero restores the default limit of 5 in-flight requests.
    ''' </summary>
    Public Sub SetLimitPKT(Optional value As Integer = 0)
        If value = 0 Then
            packetLimit = PACKETLIMIT_
        Else
            packetLimit = value
        End If

    End Sub

    ''' <summary>
    ''' Copies whatever the port returns, up to 1 KB per read, into inQueue byte by byte, and sleeps
    ''' 1 ms when nothing arrived. It stops when receiving is cleared or the port reference is
    ''' dropped.
    ''' </summary>
    Private Sub receivingHandler()
        Dim buf(1023) As Byte
        Dim idx = 0
        While receiving AndAlso Not (sp Is Nothing)
            idx = sp.Read(buf, 0, buf.Length)
            If idx > 0 Then
                For i = 0 To idx - 1
                    inQueue.Enqueue(buf(i))
                Next
            Else
                Threading.Thread.Sleep(1)
            End If
        End While
    End Sub
    ''' <summary>
    ''' Parses inQueue one byte at a time with rs232_state: wait for &amp;H3A, take three index
    ''' bytes, the access byte, one length byte, that many data bytes and two CRC bytes. A frame
    ''' whose access byte is below &amp;H4 is dropped and parsing returns to waiting for a start
    ''' byte. One packet object is reused, so its lists are cleared after every complete frame.
    ''' </summary>
    Private Sub decodingHandler()
        Dim inchar As Byte
        Dim pkt As New RS232_Packet
        While decoding
            If inQueue.TryDequeue(inchar) Then
                Select Case rs232_state
                    Case RS232PktState.RS232PktWaitStart
                        ' Bytes other than the start byte are skipped here, which resynchronises
                        ' the parser after noise or a broken frame.
                        If inchar = &H3A Then
                            rs232_state = RS232PktState.RS232PktCommand1
                        End If
                    Case RS232PktState.RS232PktCommand1
                        pkt.MSB = inchar
                        rs232_state = RS232PktState.RS232PktCommand2
                    Case RS232PktState.RS232PktCommand2
                        pkt.LSB = inchar
                        rs232_state = RS232PktState.RS232PktCommand3
                    Case RS232PktState.RS232PktCommand3
                        pkt.SubIndex = inchar
                        rs232_state = RS232PktState.RS232PktAccess
                    Case RS232PktState.RS232PktAccess
                        If inchar >= &H4 Then
                            pkt.Access = inchar
                            rs232_state = RS232PktState.RS232PktDatalength
                        Else
                            pkt.Data.Clear()
                            rs232_state = RS232PktState.RS232PktWaitStart
                        End If

                    Case RS232PktState.RS232PktDatalength
                        ' Length comes from one byte, so at most 255 data bytes; zero skips
                        ' straight to the CRC.
                        pkt.DataLength = inchar
                        If inchar = 0 Then
                            rs232_state = RS232PktState.RS232PktCRC1
                        Else
                            rs232_state = RS232PktState.RS232PktData
                        End If
                    Case RS232PktState.RS232PktData
                        pkt.Data.Add(inchar)
                        If (pkt.Data.Count = pkt.DataLength) Then rs232_state = RS232PktState.RS232PktCRC1

                    Case RS232PktState.RS232PktCRC1
                        pkt.CRCBytes.Add(inchar)
                        rs232_state = RS232PktState.RS232PktCRC2

                    Case RS232PktState.RS232PktCRC2
                        pkt.CRCBytes.Add(inchar)
                        ' The CRC is recomputed over the body without the head byte, the same span
                        ' the sender covers, and must match both received CRC bytes.
                        Dim bpkt = pkt.GetBytes()
                        Dim crccode(1) As Byte
                        crccode = RS232_CRC.CRC(bpkt, 0, bpkt.Count)
                        If crccode(0) = pkt.CRCBytes(0) AndAlso crccode(1) = pkt.CRCBytes(1) Then
                            ' A valid frame counts toward liveness and releases Open's wait even
                            ' if nothing was requested.
                            Threading.Interlocked.Increment(packetCounter)
                            connectEvent.Set()
                            ' A valid reply frees the in-flight slot for its index whatever its
                            ' access, except for heartbeat buffer packets.
                            If pkt.ODIndex <> ODList.HB_Buf Then
                                SyncLock TempDIctionary
                                    If TempDIctionary.ContainsKey(pkt.ODIndex) Then
                                        TempDIctionary.TryRemove(pkt.ODIndex, Nothing)
                                        Threading.Interlocked.Exchange(currentCount, TempDIctionary.Count)
                                    End If
                                End SyncLock
                            End If
                            Me.packetHandler(pkt)

                        Else
                            ' On a bad CRC, if the parsed index matches an in-flight request, that
                            ' request's resend count is reset and it is queued again at once.
                            Dim errMSG As String = "Check CRC failed index = 0x" & Convert.ToString(pkt.ODIndex, 16)
                            SyncLock TempDIctionary
                                SyncLock ResendQueue
                                    If TempDIctionary.ContainsKey(pkt.ODIndex) Then
                                        TempDIctionary(pkt.ODIndex).ResendCount = 0
                                        If Not ResendQueue.Contains(TempDIctionary(pkt.ODIndex).RS232Class) Then
                                            ResendQueue.Enqueue(TempDIctionary(pkt.ODIndex).RS232Class)
                                        End If

                                    End If
                                End SyncLock
                            End SyncLock
                            Debug.WriteLine(errMSG)
                            RaiseEvent AgentMsg(errMSG)
                        End If
                        ' State and lists are reset whether or not the CRC matched, ready for the
                        ' next start byte.
                        rs232_state = RS232PktState.RS232PktWaitStart
                        pkt.Data.Clear()
                        pkt.CRCBytes.Clear()
                End Select
            Else
                Threading.Thread.Sleep(1)
            End If
        End While
    End Sub
    ''' <summary>
    ''' Turns a verified reply into events using the data type the OD table lists for its sub-index;
    ''' if the lookup fails the type stays Datatype_Null and a ReadOK reply raises nothing.
    ''' </summary>
    Private Sub packetHandler(pkt As RS232_Packet)
        ' The upper 16 bits (MSB and LSB) select the table entry, e.g. &H200103 gives &H2001.
        Dim table_index As UInt16 = pkt.ODIndex >> 8

        Dim _dtype As ODTable.DType = ODTable.DType.Datatype_Null
        Try
            _dtype = table.Index_LUT((table_index)).DataType(pkt.SubIndex)
        Catch ex As Exception
        End Try


        Select Case pkt.Access
            Case AccessFlag.ReadOK
                Select Case _dtype
                    Case ODTable.DType.Datatype_i8
                        ' Signed byte from its raw value, e.g. 200 becomes 200 - 256 = -56.
                        Dim int_value As SByte = If(pkt.Data(0) < 128,
                                 pkt.Data(0),
                                 pkt.Data(0) - 256)
                        RaiseEvent NewData(pkt.ODIndex, int_value)
                    Case ODTable.DType.Datatype_u8
                        RaiseEvent NewData(pkt.ODIndex, pkt.Data(0))
                    Case ODTable.DType.Datatype_Char
                        Dim char_value As Char = BitConverter.ToChar(pkt.Data.ToArray, 0)
                        RaiseEvent NewData(pkt.ODIndex, char_value)
                    Case ODTable.DType.Datatype_i16
                        Dim int_value As Int16 = BitConverter.ToInt16(pkt.Data.ToArray, 0)
                        RaiseEvent NewData(pkt.ODIndex, int_value)
                    Case ODTable.DType.Datatype_u16
                        Dim int_value16 As UInt16 = BitConverter.ToUInt16(pkt.Data.ToArray, 0)
                        ' A revision of 0 or 1 for this index raises an error event instead of
                        ' NewData.
                        If pkt.ODIndex = ODList.DriveRevision_RS232Com AndAlso int_value16 <= 1 Then
                            RaiseEvent RS232ErrorReceived("Unsupport RS232 Revision.")
                        Else
                            RaiseEvent NewData(pkt.ODIndex, int_value16)
                        End If
                    Case ODTable.DType.Datatype_i32
                        Dim int_value32 As Int32 = BitConverter.ToInt32(pkt.Data.ToArray, 0)
                        RaiseEvent NewData(pkt.ODIndex, int_value32)
                    Case ODTable.DType.Datatype_u32
                        Dim int_value32 As UInt32 = BitConverter.ToUInt32(pkt.Data.ToArray, 0)
                        RaiseEvent NewData(pkt.ODIndex, int_value32)
                    Case ODTable.DType.Datatype_float
                        Dim float_value As Single = BitConverter.ToSingle(pkt.Data.ToArray, 0)
                        RaiseEvent NewData(pkt.ODIndex, float_value)
                    Case ODTable.DType.Datatype_String
                        ' Received strings are decoded with Encoding.Default, the system's default
                        ' encoding.
                        Dim str_value As String = System.Text.Encoding.Default.GetString(pkt.Data.ToArray())
                        RaiseEvent NewData(pkt.ODIndex, str_value)
                    Case ODTable.DType.Datatype_LOG, ODTable.DType.Datatype_bulk
                        RaiseEvent NewData(pkt.ODIndex, pkt.Data.ToArray)
                    Case ODTable.DType.Datatype_DOMAIN
                        ' A DOMAIN value arriving as a plain ReadOK is reported with flag True,
                        ' while ReadSegment replies below pass False.
                        RaiseEvent NewSegment(pkt.ODIndex, System.Text.Encoding.Default.GetString(pkt.Data.ToArray()), True)
                    Case ODTable.DType.Datatype_Heartbeat
                        RaiseEvent HeartData(pkt.Data.ToArray)

                End Select
            Case AccessFlag.WriteOK
                RaiseEvent WriteOK(pkt.ODIndex)
            Case AccessFlag.ReadSegment
                If _dtype = ODTable.DType.Datatype_DOMAIN Then
                    RaiseEvent NewSegment(pkt.ODIndex, System.Text.Encoding.Default.GetString(pkt.Data.ToArray()), False)
                    RaiseEvent NewSegmentRaw(pkt.ODIndex, pkt.Data.ToArray, False)
                End If

            ' Any other access is an error reply, reported as the index name plus the names of the
            ' access byte's low and high nibbles, e.g. &H31 gives "Read, ODNotExist".
            Case Else
                Dim errstr As String = ""
                errstr &= [Enum].GetName(GetType(ODList), pkt.ODIndex) & ": "
                errstr &= [Enum].GetName(GetType(AccessFlag), (pkt.Access And &HF)) & ", "
                errstr &= [Enum].GetName(GetType(AccessFlag), (pkt.Access And &HF0))
                RaiseEvent ErrorMessage(pkt.ODIndex, errstr)
        End Select
    End Sub
    ''' <summary>
    ''' Queues only while connected; requests made before the link is up or after it drops are
    ''' discarded.
    ''' </summary>
    Private Sub Send(pkt As RS232_Packet)
        If connected Then
            outQueue.Enqueue(pkt)
            RaiseEvent OutQcount(outQueue.Count)
        End If
    End Sub
    ''' <summary>
    ''' Picks the next packet to write: anything in ResendQueue first, otherwise the head of
    ''' outQueue, but only while fewer than packetLimit requests are in flight. A new request is
    ''' moved into TempDIctionary as it is dequeued, so its reply or timeout later frees the slot.
    ''' </summary>
    Private Sub encodingHandler()
        Dim pkt As New RS232_Packet
        While encoding
            ' Resends go out even when the limit is reached, since their entries are already
            ' counted.
            If ResendQueue.Count > 0 OrElse currentCount < packetLimit Then
                If sendingFlag Then
                    Threading.Thread.Sleep(2)
                    Continue While
                End If
                If ResendQueue.Count > 0 Then
                    ResendQueue.TryDequeue(pkt)
                Else
                    ' The head is only peeked so it stays queued if its index is busy.
                    If Not outQueue.TryPeek(pkt) Then
                        Threading.Thread.Sleep(2)
                        Continue While
                    End If
                    SyncLock outQueue
                        ' While a request for the same index is in flight, the head of outQueue
                        ' waits, which holds back every request behind it too.
                        If TempDIctionary.ContainsKey(pkt.ODIndex) AndAlso pkt.Access = AccessFlag.Write Then
                            Threading.Thread.Sleep(2)
                            Continue While
                        End If
                        If Not TempDIctionary.ContainsKey(pkt.ODIndex) Then
                            outQueue.TryDequeue(pkt)
                            Dim packetWaitTime As Integer = 0
                            Select Case pkt.ODIndex
                                Case 1
                                Case ODList.PT_List0_Cmd, ODList.PT_List0
                                    packetWaitTime = 2000
                                Case Else
                                    packetWaitTime = Me.RESENDPERIOD_
                            End Select
                            TempDIctionary.TryAdd(pkt.ODIndex, New TempDicContain With {.RS232Class = pkt, .TimeCount = packetWaitTime, .ResendCount = 0, .packetWaitTime = packetWaitTime})
                            Threading.Interlocked.Exchange(currentCount, TempDIctionary.Count)
                        Else
                            Threading.Thread.Sleep(2)
                            Continue While
                        End If
                    End SyncLock
                End If

                ' sendingFlag is set before the write and cleared by encodingAndSending after
                ' sp.Write returns.
                Threading.Interlocked.Exchange(sendingFlag, True)
                encodingAndSending(pkt)

            Else
                Threading.Thread.Sleep(2)
            End If
        End While
    End Sub
    ''' <summary>
    ''' Discards the port's buffers, pending new requests and the in-flight set, so no earlier entry
    ''' times out or is re-queued by the resend timer.
    ''' </summary>
    Public Sub clearRequestControl()
        If Not IsNothing(sp) Then
            sp.DiscardBuffer()
        End If


        ' Clear outQueue buffer
        SyncLock outQueue
            While Not outQueue.IsEmpty
                Dim dumpPacket As RS232_Packet = Nothing
                outQueue.TryDequeue(dumpPacket)
            End While
        End SyncLock

        TempDIctionary.Clear()
    End Sub
    ''' <summary>
    ''' Empties the resend queue and any undecoded bytes and zeroes currentCount.
    ''' </summary>
    Public Sub clearReceiveControl()
        ' Clear ResendQueue buffer
        SyncLock ResendQueue
            While Not ResendQueue.IsEmpty
                Dim dumpPacket As RS232_Packet = Nothing
                ResendQueue.TryDequeue(dumpPacket)
            End While
        End SyncLock

        ' Clear inQueue buffer
        SyncLock inQueue
            While Not inQueue.IsEmpty
                Dim dump As Byte = Nothing
                inQueue.TryDequeue(dump)
            End While
        End SyncLock
        currentCount = 0
    End Sub
    ''' <summary>
    ''' Builds the frame from the head byte, index bytes, access, the low byte of the length and the
    ''' data, then appends the two bytes RS232_CRC.CRC returns for everything after the head byte. A
    ''' read with no data is 6 + 2 = 8 bytes on the wire.
    ''' </summary>
    Private Sub encodingAndSending(pkt As RS232_Packet)
        RaiseEvent AgentMsg("OutQueue : " & outQueue.Count & " , tempArray : " & currentCount & " / " & PACKET_LIMIT)
        Dim tmp As New List(Of Byte)
        tmp.Clear()
        tmp.AddRange({pkt.HeadByte,
                      pkt.MSB,
                      pkt.LSB,
                      pkt.SubIndex,
                      CType(pkt.Access, Byte),
                      CType(pkt.DataLength Mod 256, Byte)})
        Dim outputBuf = tmp.ToArray

        ' ReDim Preserve sizes the buffer to 6 header bytes plus DataLength, zero-filling anything
        ' the data does not cover.
        ReDim Preserve outputBuf(5 + pkt.DataLength)

        If Not IsNothing(pkt.Data) Then
            For i = 0 To UBound(pkt.Data.ToArray)
                outputBuf(6 + i) = pkt.Data(i)
            Next
        End If

        ' CRC (Exclude ":")
        tmp.Clear()
        tmp.AddRange(outputBuf)
        tmp.AddRange(RS232_CRC.CRC(tmp.ToArray, 1, tmp.Count - 1))

        sp.Write(tmp.ToArray, 0, tmp.Count)
        Threading.Interlocked.Exchange(sendingFlag, False)

    End Sub
    Public Sub RXusage(int As Integer)
        RaiseEvent RxUse(int)
    End Sub
    Public Sub TXusage(int As Integer)
        RaiseEvent TxUse(int)
    End Sub
    Public Function getOutQueueCount() As Integer
        Return outQueue.Count
    End Function
    Public Function getTempArrayCount() As String
        Return TempDIctionary.Count & " / " & PACKET_LIMIT
    End Function

    ''' <summary>
    ''' Port messages have the form "Kind - detail", and only messages containing "-" are acted on.
    ''' Open and Close failures shut the agent down and pass the detail on; read, write and line
    ''' errors add 10 to their score for serialErrorCheck.
    ''' </summary>
    Private Sub sp_SerialPortErrorReceived(sender As Object, msg As String)
        Dim errorMsg = msg
        Debug.WriteLine("Serial port error : " & errorMsg)
        RaiseEvent AgentMsg(errorMsg)
        If errorMsg.IndexOf("-") > -1 Then
            Dim tmp As String() = errorMsg.Split("-")
            Select Case tmp(0).Trim
                Case "Open"
                    ' Setting faultEvent before closing lets Open's wait return at once.
                    faultEvent.Set()
                    Me.Close(True)
                    RaiseEvent RS232ErrorReceived(tmp(1))
                Case "Close"
                    Me.Close(True)
                    RaiseEvent RS232ErrorReceived(tmp(1))
                Case "Read"
                    serialErrorCounter("Read") += 10
                Case "Write"
                    serialErrorCounter("Write") += 10
                Case "SerialError"
                    Select Case tmp(1).Trim
                        Case "Frame" : serialErrorCounter("Frame") += 10
                        Case "Overrun" : serialErrorCounter("Overrun") += 10
                        Case "RXOver" : serialErrorCounter("RXOver") += 10
                        Case "RXParity" : serialErrorCounter("RXParity") += 10
                        Case "TXFull" : serialErrorCounter("TXFull") += 10
                    End Select

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Returns the in-flight indexes in upper-case hex, one per line, appended to the initial text.
    ''' </summary>
    Public Function getTempArrayInfo() As String
        Dim info As String = "nothing"
        With TempDIctionary
            If .Count > 0 Then
                For Each pair In TempDIctionary
                    info &= " | 0x" & Convert.ToString(pair.Key, 16).ToUpper & " | " & vbCrLf
                Next
                Return info
            Else
                Return info
            End If
        End With
    End Function

    ''' <summary>
    ''' Runs every RESEND_PERIOD ms on a timer thread. Each entry's TimeCount drops by the period
    ''' per tick; once it is at or below zero the request is queued again and its wait reloaded,
    ''' until MaxResnedTimes resends, after which ErrorMessage reports a timeout and the entry is
    ''' removed. With a 400 ms wait and tick, a request is first resent on the second tick, then
    ''' every tick, and times out on the 22nd tick, roughly 8.8 s.
    ''' </summary>
    Private Sub ResendPacketCheck()

        ' Resend packet has already been dequeue
        If TempDIctionary.Count > 0 Then
            SyncLock TempDIctionary
                SyncLock ResendQueue

                    For Each pair In TempDIctionary
                        If pair.Value.TimeCount <= 0 Then

                            If pair.Value.ResendCount >= MaxResnedTimes Then

                                RaiseEvent ErrorMessage(pair.Key, "Time out : " & [Enum].GetName(GetType(AccessFlag), pair.Value.RS232Class.Access) & " , 0x" & Convert.ToString(pair.Key, 16))
                                TempDIctionary.TryRemove(pair.Key, Nothing)
                                Threading.Interlocked.Exchange(currentCount, TempDIctionary.Count)
                            Else
                                pair.Value.TimeCount = pair.Value.packetWaitTime
                                pair.Value.ResendCount += 1
                                ' A request already waiting in ResendQueue is not queued twice.
                                If Not ResendQueue.Contains(pair.Value.RS232Class) Then
                                    RaiseEvent AgentMsg("Resend index = 0x" & Convert.ToString(pair.Value.RS232Class.ODIndex, 16) & "  ResnedTimes=" & pair.Value.ResendCount)
                                    ResendQueue.Enqueue(pair.Value.RS232Class)
                                End If
                            End If

                        End If
                        ' The decrement runs for every entry each tick, including one just
                        ' reloaded, so the reload counts as one tick already spent.
                        pair.Value.TimeCount -= RESEND_PERIOD
                    Next
                End SyncLock

            End SyncLock
        End If

    End Sub
    ''' <summary>
    ''' Once a second, closes the link if any error score has reached 100, then lowers each score by
    ''' 10 without going below zero. Scores therefore grow only when errors come faster than one a
    ''' second: ten Frame errors between two checks reach 100 and close the link at the next check.
    ''' </summary>
    Private Sub serialErrorCheck()
        SyncLock serialErrorCounter
            ' Skipped when disconnected or after Close has cleared the counters.
            If connected AndAlso serialErrorCounter.Count = 7 Then
                Dim keys As ICollection(Of String) = serialErrorCounter.Keys
                For index As Integer = 0 To serialErrorCounter.Count - 1
                    Try
                        If serialErrorCounter(keys(index).ToString) >= 100 Then
                            ' Close clears the counters, so the loop stops here.
                            Me.Close(True)
                            RaiseEvent RS232ErrorReceived(keys(index).ToString & " Error")
                            Exit For
                        End If
                    Catch ex As Exception
                        Debug.WriteLine(ex.ToString)
                    End Try
                    If serialErrorCounter(keys(index)) - 10 > 0 Then
                        serialErrorCounter(keys(index)) -= 10
                    Else
                        serialErrorCounter(keys(index)) = 0
                    End If
                Next
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Runs every CHECKER_INTERVAL ms; if no valid packet arrived since the previous run, it closes
    ''' the link as not manual, e.g. 4000 ms gives "No packet received for 4 seconds".
    ''' </summary>
    Private Sub packetCheck()
        If packetCounter <= 0 Then
            Me.Close(False)
            RaiseEvent AgentMsg("No packet received for " & (CHECKER_INTERVAL / 1000) & " seconds")
            RaiseEvent RS232ErrorReceived("No packet received for " & (CHECKER_INTERVAL / 1000) & " seconds")
        End If
        Threading.Interlocked.Exchange(packetCounter, 0)
    End Sub


    ''' <summary>
    ''' In-flight bookkeeping for one request: the packet to resend, the milliseconds left before
    ''' the next resend, the number of resends done, and the wait TimeCount is reloaded with.
    ''' </summary>
    Public Class TempDicContain
        Public RS232Class As RS232_Packet
        Public TimeCount As Integer
        Public ResendCount As Integer
        Public packetWaitTime As Integer
    End Class

    Private LastTime As Double = 0
    Private CRCerrorCounter As Integer = 0
End Class
