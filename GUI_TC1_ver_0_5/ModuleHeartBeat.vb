' Chooses up to eight device signals to stream over the RS232Agent, tells the device which ones,
' and decodes each incoming heartbeat frame into an HbData raised through the HeartBeat event.
' ChTable, filled once by initTable when the module is first used, maps each device source number
' to its UI-list entry, unit and wire type. The private channels array holds the source number of
' each of the eight slots. SetHbChannels (directly or through StartRecording and StopRecording)
' and AttachHeartBeat write channels, and the HbData constructor reads it to know how many bytes
' each slot takes, so channels must match the device's setup before frames are parsed.
' AttachHeartBeat subscribes agent_HeartData to the agent's HeartData event and DetachHeartBeat
' unsubscribes it.
Imports ComLib
Imports System.Reflection
Imports System.ComponentModel


Public Module ModuleHeartBeat
    ''' <summary>
    ''' Raised once per received frame, after the frame has been decoded against the channel layout
    ''' current at that moment.
    ''' </summary>
    Public Event HeartBeat(ByVal data As HbData)
    ''' <summary>
    ''' Shared singleton: every device write and the HeartData subscription in this module go
    ''' through it.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Indexed by ChSrcList value, the device source number; the upper bound is the enum's value
    ''' count minus one, so ChSrcList 0 through 112 all fit. Cells initTable never sets keep default
    ''' values (ShowIndex ChOff, DataType None, UnitType Pos), so a slot pointing at one reads no
    ''' bytes.
    ''' </summary>
    Public ChTable([Enum].GetValues(GetType(ChSrcList)).Length - 1) As ChCell
    ''' <summary>
    ''' Source number streamed in each of the eight heartbeat slots, in slot order; 0 (ChOff) marks
    ''' an empty slot. Written by AttachHeartBeat and SetHbChannels, read by every HbData parse.
    ''' </summary>
    Private channels(7) As ChSrcList

    ''' <summary>
    ''' Number of nonzero entries in channels, as last synced with the device's HbChsCount entry.
    ''' </summary>
    Private chCount As Integer

    ''' <summary>
    ''' Module constructor: runs before the module is first used, so ChTable is filled before any
    ''' lookup or parse.
    ''' </summary>
    Sub New()
        initTable()
    End Sub

    ''' <summary>
    ''' Display names of ChShowList in value order; since its values run 0 to 77 without gaps,
    ''' position n is the name of value n. Three entries get friendlier labels: 50 is Dout, 51 is
    ''' Din and 70 is Analog5V.
    ''' </summary>
    Public ReadOnly Property HbDataSource As String()
        Get
            Dim names = [Enum].GetNames(GetType(ChShowList))
            names(51) = "Digital Input"
            names(50) = "Digital Output"
            names(70) = "5VAnalog"
            Return names
        End Get
    End Property

    ''' <summary>
    ''' Wire encoding of a channel value. None means the slot carries no bytes and decodes as 0; U8
    ''' and I8 take one byte, U16 and I16 two, and the 32-bit types and Float four.
    ''' </summary>
    Enum TypeList
        None = 0
        U8
        I8
        U16
        I16
        U32
        I32
        [Float]
    End Enum
    ''' <summary>
    ''' Unit category of a channel; Pos is the zero value, so it is also what unset ChTable cells
    ''' hold.
    ''' </summary>
    Enum UnitList
        [Pos]
        Vel
        ACC
        Current
        Voltage
        Cnt
        Rad
        Err
        None
    End Enum
    ''' <summary>
    ''' Run, pause and step state decoded from the words at the start of a heartbeat frame.
    ''' </summary>
    Structure VmSTW
        Dim Run As Boolean
        Dim Pause As Boolean
        Dim StepNumber As UShort
    End Structure

    ''' <summary>
    ''' One row of ChTable: which UI-list entry a device source belongs to, what it measures and how
    ''' its value is encoded in a frame.
    ''' </summary>
    Structure ChCell
        Dim ShowIndex As ChShowList
        Dim DataType As TypeList
        Dim UnitType As UnitList
    End Structure

    ''' <summary>
    ''' One decoded heartbeat frame. Its slot layout comes from the module-level channels array at
    ''' the moment of construction, not from anything inside the frame.
    ''' </summary>
    Structure HbData
        Dim STW As UInteger
        Dim VmSTW As VmSTW
        Dim Delay As UShort
        Dim ChData() As Object
        ''' <summary>
        ''' Reads the frame front to back with BitConverter in host byte order: a 4-byte STW, a
        ''' 2-byte step word only when Run is set, a 2-byte Delay, then one value per slot sized by
        ''' ChTable. Each read is guarded by a length check, so a short frame leaves the fields that
        ''' don't fit at their defaults. Example: Run clear and slots IaFdb (Float), PosFdb (I32),
        ''' Din (U32), STW (U16), rest ChOff gives offsets 0 STW, 4 Delay, 6, 10, 14 and 18, 20
        ''' bytes in all.
        ''' </summary>
        Sub New(ByVal bytes As Byte())
            Dim len = bytes.Count
            Dim idx As Integer = 0

            '=====STW HIGH 16 BIT=================

            If (len < idx + 4) Then
                STW = &H0
            Else
                STW = BitConverter.ToUInt32(bytes, idx)

            End If
            ' idx advances by 4 even when STW was zeroed for a short frame, so every later length
            ' check on that frame also fails.
            idx += 4
            VmSTW.Run = GetBit(STW, 8)
            Dim stw0_high32 As UShort
            ' The step word is present only while Run is set; with Run clear, Delay follows STW
            ' directly. The word is split by GetBit(…, 15) and GetLowerBitsN(…, 15) into Pause and
            ' StepNumber.
            If VmSTW.Run Then
                If (len < idx + 2) Then
                Else
                    stw0_high32 = BitConverter.ToUInt16(bytes, idx)
                    VmSTW.Pause = GetBit(stw0_high32, 15)
                    VmSTW.StepNumber = GetLowerBitsN(stw0_high32, 15)
                    idx += 2
                End If
            End If

            If (len < idx + 2) Then
            Else
                Delay = BitConverter.ToUInt16(bytes, idx)
                idx += 2
            End If

            ' Always eight slots to match channels; a slot whose bytes are missing stays Nothing,
            ' while a None slot is set to 0.
            ReDim Me.ChData(7)
            For i = 0 To Me.ChData.Count - 1
                ' The slot's source number picks its ChTable row, and the row's DataType decides
                ' how many bytes the slot consumes; idx moves only after a successful read.
                With ChTable(channels(i))
                    Select Case (.DataType)
                        ' None slots (ChOff or unset cells) take no bytes, so an empty slot
                        ' doesn't shift the values after it.
                        Case TypeList.None
                            Me.ChData(i) = 0
                            Continue For
                        Case TypeList.I8
                            If (len < idx + 1) Then Continue For
                            Me.ChData(i) = CType(bytes(idx), SByte)
                            idx += 1
                        Case TypeList.U8
                            If (len < idx + 1) Then Continue For
                            Me.ChData(i) = bytes(idx)
                            idx += 1
                        Case TypeList.I16
                            If (len < idx + 2) Then Continue For
                            Me.ChData(i) = BitConverter.ToInt16(bytes, idx)
                            idx += 2
                        Case TypeList.U16
                            If (len < idx + 2) Then Continue For
                            Me.ChData(i) = BitConverter.ToUInt16(bytes, idx)
                            idx += 2
                        Case TypeList.I32
                            If (len < idx + 4) Then Continue For
                            Me.ChData(i) = BitConverter.ToInt32(bytes, idx)
                            idx += 4
                        Case TypeList.U32
                            If (len < idx + 4) Then Continue For
                            Me.ChData(i) = BitConverter.ToUInt32(bytes, idx)
                            idx += 4
                        Case TypeList.Float
                            If (len < idx + 4) Then Continue For
                            Me.ChData(i) = BitConverter.ToSingle(bytes, idx)
                            idx += 4
                    End Select

                End With
            Next

        End Sub
    End Structure
    ''' <summary>
    ''' Reads the eight slot sources and the slot count from the device through GetValueAsync and
    ''' stores the sources in channels so parsing matches the device. If the device's count differs
    ''' from the number of nonzero sources, the local count wins and is written back. As an Async
    ''' Sub it can't be awaited and may return to the caller before the handler is attached, which
    ''' happens only after every read.
    ''' </summary>
    Async Sub AttachHeartBeat()
        DBG("AttachHeartBeat", True)
        Dim count As Integer = 0
        For i As Integer = 0 To 7
            ' Device entries HbChsIndex through HbChsIndex+7 hold slot 0 through slot 7.
            channels(i) = CType(Await GetValueAsync(ODList.HbChsIndex + i), ChSrcList)
            If channels(i) <> 0 Then count += 1
        Next
        chCount = CInt(Await GetValueAsync(ODList.HbChsCount))
        If chCount <> count Then
            chCount = count
            FDBG("HB channels error, try to sync channel count value.", True)
            agent.Write(ODList.HbChsCount, chCount, False)
        End If
        ' Removing before adding keeps repeated calls from subscribing the handler twice, which
        ' would raise HeartBeat twice per frame.
        RemoveHandler agent.HeartData, AddressOf agent_HeartData
        AddHandler agent.HeartData, AddressOf agent_HeartData
    End Sub
    Sub DetachHeartBeat()
        DBG("DetachHeartBeat", True)
        RemoveHandler agent.HeartData, AddressOf agent_HeartData

    End Sub
    ''' <summary>
    ''' Turns a UI-list value into a device source number: the first ChTable position whose
    ''' ShowIndex equals it, or -1 if none. ChOff matches position 0 before any unset cell. Example:
    ''' ChShowList.PosFdb (41) sits in ChTable(50), so the result is 50, ChSrcList.PosFdb.
    ''' </summary>
    Function GetChSrcIdx(ByVal idx As ChShowList) As Integer
        Return Array.FindIndex(Of ModuleHeartBeat.ChCell)(ModuleHeartBeat.ChTable, Function(target As ModuleHeartBeat.ChCell) target.ShowIndex = idx)
    End Function
    ''' <summary>
    ''' Stop is written first so slots and rate change while streaming is halted, and Start last, so
    ''' frames after the restart use the new layout. Nothing is sent when the agent isn't connected.
    ''' </summary>
    Sub StartRecording(ByVal indices() As ChShowList, Optional ByVal period As Integer = 100)
        If (Not agent.IsConnected) Then Exit Sub
        agent.Write(ODList.HbControl, HbCtrlList.Stop, False)
        SetHbChannels(indices)
        SetHbPeriod(period)
        agent.Write(ODList.HbControl, HbCtrlList.Start, False)
    End Sub
    ''' <summary>
    ''' Halts streaming, sets the divider to period (500 by default) and empties every slot; Start
    ''' is not sent again.
    ''' </summary>
    Sub StopRecording(Optional ByVal period As Integer = 500)
        If (Not agent.IsConnected) Then Exit Sub
        agent.Write(ODList.HbControl, HbCtrlList.Stop, False)
        SetHbPeriod(period)
        ' A one-element array holding ChOff; SetHbChannels pads it to eight ChOff entries, so all
        ' slots become empty and the count becomes 0.
        Dim indexs(0) As ChShowList
        SetHbChannels(indexs)
    End Sub
    ''' <summary>
    ''' The value goes to HbDivRatio as given; no range check is made here.
    ''' </summary>
    Sub SetHbPeriod(ByVal t As Integer)
        If (Not agent.IsConnected) Then Exit Sub
        agent.Write(ODList.HbDivRatio, t, False)
    End Sub
    ''' <summary>
    ''' Writes HbPeriodNoChannel, a separate device entry from the HbDivRatio written by
    ''' SetHbPeriod.
    ''' </summary>
    Sub SetNoChannelHbPeriod(Optional time As Integer = 500)
        If (Not agent.IsConnected) Then Exit Sub
        agent.Write(ODList.HbPeriodNoChannel, time, False)
    End Sub
    ''' <summary>
    ''' Assigns up to eight UI-list entries to the heartbeat slots, mirroring each one into channels
    ''' and into device entry HbChsIndex+i, then writes the nonzero count to HbChsCount. Because
    ''' channels changes here, frames parsed afterwards use the new layout.
    ''' </summary>
    Sub SetHbChannels(ByVal indices() As ChShowList)
        If (Not agent.IsConnected) Then Exit Sub

        ' With RS232 revision 3 or lower, ChOff entries are dropped so the chosen channels fill
        ' the first slots without gaps; newer revisions keep gaps. Example: {ChOff, IaFdb, ChOff,
        ' PosFdb} gives sources {7, 50, 0, 0, 0, 0, 0, 0} on revision 3 and {0, 7, 0, 50, 0, 0, 0,
        ' 0} on revision 4, both with a count of 2.
        If (ModuleReadOnlyData.Revisions.RS232 <= 3) Then
            Dim list = New List(Of ChShowList)
            For index = 0 To indices.Count - 1
                If indices(index) <> 0 Then list.Add(indices(index))
            Next
            indices = list.ToArray
        End If

        ' ReDim Preserve pads a short array with ChOff and drops entries past the eighth; indices
        ' is ByVal, so the caller's array is not resized.
        If (indices.Count <> 8) Then
            ReDim Preserve indices(7)
        End If
        Dim count As Integer = 0
        Dim cellIdx As ChSrcList
        For i As Integer = 0 To indices.Count - 1
            cellIdx = GetChSrcIdx(indices(i))
            channels(i) = cellIdx
            agent.Write(ODList.HbChsIndex + i, cellIdx, False)
            If cellIdx <> 0 Then
                count += 1
            End If
        Next
        ' chCount counts nonzero sources, not the last filled slot, so with gaps it can be smaller
        ' than the highest used slot position.
        chCount = count
        agent.Write(ODList.HbChsCount, chCount, False)
    End Sub
    ''' <summary>
    ''' Each raw frame from the agent is decoded at once, against whatever channels holds at that
    ''' moment, and handed to HeartBeat subscribers.
    ''' </summary>
    Private Sub agent_HeartData(bytes() As Byte)
        RaiseEvent HeartBeat(New HbData(bytes))

    End Sub

    ''' <summary>
    ''' Fills ChTable row by row at each device source number. Sources are grouped by wire type:
    ''' Float at 1–35, I32 at 40–59, U32 at 68–69, I16 at 79–85 and U16 at 95–107; the reserved and
    ''' group-end numbers between them stay unset and so decode as None. ShowIndex ties each row to
    ''' its ChShowList entry, whose order differs from the source order.
    ''' </summary>
    Private Sub initTable()
        ' Row 0 is the empty slot; its None type makes an unused slot read no bytes.
        With ChTable(0)
            .ShowIndex = ChShowList.ChOff
            .UnitType = UnitList.None
            .DataType = TypeList.None
        End With
        With ChTable(1)
            .ShowIndex = ChShowList.WvGnTheta
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(2)
            .ShowIndex = ChShowList.WvGnSwpTmr
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(3)
            .ShowIndex = ChShowList.WvGnFreq
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With

        With ChTable(4)
            .ShowIndex = ChShowList.WvGnAmp
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(5)
            .ShowIndex = ChShowList.WvGnOut
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(6)
            .ShowIndex = ChShowList.VDCFdb
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float

        End With
        With ChTable(7)
            .ShowIndex = ChShowList.IaFdb
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(8)
            .ShowIndex = ChShowList.IbFdb
            .UnitType = UnitList.Current
            .DataType = TypeList.Float

        End With

        With ChTable(9)
            .ShowIndex = ChShowList.VIn0
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float
        End With
        With ChTable(10)
            .ShowIndex = ChShowList.VIn1
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float
        End With


        With ChTable(11)
            .ShowIndex = ChShowList.RegenSat
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(12)
            .ShowIndex = ChShowList.IqRefSoft
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(13)
            .ShowIndex = ChShowList.IqRefAux
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With

        With ChTable(14)
            .ShowIndex = ChShowList.ThetaElec
            .UnitType = UnitList.Rad
            .DataType = TypeList.Float
        End With
        With ChTable(15)
            .ShowIndex = ChShowList.DdRef
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(16)
            .ShowIndex = ChShowList.DqRef
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(17)
            .ShowIndex = ChShowList.VdDmd
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float
        End With
        With ChTable(18)
            .ShowIndex = ChShowList.VqDmd
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float
        End With
        With ChTable(19)

            .ShowIndex = ChShowList.Ialpha
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(20)
            .ShowIndex = ChShowList.Ibeta
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(21)
            .ShowIndex = ChShowList.IdFdb
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(22)
            .ShowIndex = ChShowList.IdRef
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(23)
            .ShowIndex = ChShowList.IqFdb
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(24)
            .ShowIndex = ChShowList.IqRef
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(25)
            .ShowIndex = ChShowList.VelUi
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(26)
            .ShowIndex = ChShowList.VelPIOut
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(27)

            .ShowIndex = ChShowList.VelIqOut
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(28)
            .ShowIndex = ChShowList.VelFFOut
            .UnitType = UnitList.Current
            .DataType = TypeList.Float
        End With
        With ChTable(29)
            .ShowIndex = ChShowList.PosVUi
            .UnitType = UnitList.Vel
            .DataType = TypeList.Float
        End With
        With ChTable(30)
            .ShowIndex = ChShowList.PosIUi
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With

        ' The I32 block starts at source 40; sources 36 to 39 stay unset.
        With ChTable(40)
            .ShowIndex = ChShowList.PosRefSoft
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32

        End With
        With ChTable(41)
            .ShowIndex = ChShowList.PosRefAux
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32

        End With
        With ChTable(42)
            .ShowIndex = ChShowList.PosRefPrfl
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With
        With ChTable(43)

            .ShowIndex = ChShowList.VelRefSoft
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With

        With ChTable(44)
            .ShowIndex = ChShowList.VelRefAux
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(45)
            .ShowIndex = ChShowList.VelRefPrfl
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(46)
            .ShowIndex = ChShowList.VelDmd
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(47)

            .ShowIndex = ChShowList.VelRefStpMgr
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(48)
            .ShowIndex = ChShowList.PosDmd
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With
        With ChTable(49)
            .ShowIndex = ChShowList.PosRefStpMgr
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With
        With ChTable(50)
            .ShowIndex = ChShowList.PosFdb
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With

        ' PosFdbRaw is source 59 but ChShowList 77, so it comes last in the UI list.
        With ChTable(59)
            .ShowIndex = ChShowList.PosFdbRaw
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With

        With ChTable(51)
            .ShowIndex = ChShowList.PosErr
            .UnitType = UnitList.Err
            .DataType = TypeList.I32

        End With
        With ChTable(52)
            .ShowIndex = ChShowList.PosVelOut
            .UnitType = UnitList.Pos
            .DataType = TypeList.I32
        End With
        With ChTable(53)
            .ShowIndex = ChShowList.VelRef
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(54)

            .ShowIndex = ChShowList.VelFdb
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(55)
            .ShowIndex = ChShowList.VelErr
            .UnitType = UnitList.Vel
            .DataType = TypeList.I32
        End With
        With ChTable(56)
            .ShowIndex = ChShowList.AccDmd
            .UnitType = UnitList.ACC
            .DataType = TypeList.I32
        End With
        With ChTable(57)
            .ShowIndex = ChShowList.AccFdb
            .UnitType = UnitList.ACC
            .DataType = TypeList.I32
        End With

        With ChTable(58)
            .ShowIndex = ChShowList.AccErr
            .UnitType = UnitList.ACC
            .DataType = TypeList.I32
        End With
        ' Digital outputs and inputs travel as full 32-bit words; HbDataSource labels their list
        ' entries Digital Output and Digital Input.
        With ChTable(68)
            .ShowIndex = ChShowList.Dout
            .UnitType = UnitList.None
            .DataType = TypeList.U32
        End With
        With ChTable(69)
            .ShowIndex = ChShowList.Din
            .UnitType = UnitList.None
            .DataType = TypeList.U32
        End With

        With ChTable(79)
            .ShowIndex = ChShowList.MainISRLoad
            .UnitType = UnitList.None
            .DataType = TypeList.I16
        End With
        With ChTable(80)
            .ShowIndex = ChShowList.MainISRLoadPeak
            .UnitType = UnitList.None
            .DataType = TypeList.I16
        End With
        With ChTable(81)
            .ShowIndex = ChShowList.VDCRaw
            .UnitType = UnitList.Cnt
            .DataType = TypeList.I16
        End With
        With ChTable(82)
            .ShowIndex = ChShowList.IaRaw
            .UnitType = UnitList.Cnt
            .DataType = TypeList.I16
        End With
        With ChTable(83)
            .ShowIndex = ChShowList.IbRaw
            .UnitType = UnitList.Cnt
            .DataType = TypeList.I16
        End With
        With ChTable(84)
            .ShowIndex = ChShowList.VIn0Raw
            .UnitType = UnitList.None
            .DataType = TypeList.I16
        End With
        With ChTable(85)
            .ShowIndex = ChShowList.VIn1Raw
            .UnitType = UnitList.None
            .DataType = TypeList.I16

        End With

        With ChTable(95)
            .ShowIndex = ChShowList.CtrlLoopCnt
            .UnitType = UnitList.None
            .DataType = TypeList.U16

        End With
        With ChTable(96)
            .ShowIndex = ChShowList.CtrlLoopLevel
            .UnitType = UnitList.None
            .DataType = TypeList.U16

        End With
        With ChTable(97)
            .ShowIndex = ChShowList.MachineState
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With
        With ChTable(98)
            .ShowIndex = ChShowList.ErrorCode
            .UnitType = UnitList.None
            .DataType = TypeList.U16

        End With
        With ChTable(99)
            .ShowIndex = ChShowList.HallCode
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With
        With ChTable(100)
            .ShowIndex = ChShowList.GainIndex
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With

        With ChTable(101)
            .ShowIndex = ChShowList.PosTgtFIFOCnt
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With
        With ChTable(102)
            .ShowIndex = ChShowList.STW
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With
        With ChTable(103)
            .ShowIndex = ChShowList.ErrMapSts
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With


        ' These floats (sources 31–35) sit in the float block but late in the UI list (ChShowList
        ' 68–72); GetChSrcIdx bridges the two orders.
        With ChTable(31)
            .ShowIndex = ChShowList.EncSinFdb
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        With ChTable(32)
            .ShowIndex = ChShowList.EncCosFdb
            .UnitType = UnitList.None
            .DataType = TypeList.Float
        End With
        ' Source 33 is named V5 in ChSrcList; HbDataSource shows this entry as 5VAnalog.
        With ChTable(33)
            .ShowIndex = ChShowList.Analog5V
            .UnitType = UnitList.Voltage
            .DataType = TypeList.Float
        End With
        With ChTable(34)
            .ShowIndex = ChShowList.PwrStgTemp
            .UnitType = UnitList.None
            .DataType = TypeList.Float

        End With
        With ChTable(35)
            .ShowIndex = ChShowList.IqCogCmp
            .UnitType = UnitList.Current
            .DataType = TypeList.Float

        End With

        With ChTable(104)
            .ShowIndex = ChShowList.EncSinRaw
            .UnitType = UnitList.None
            .DataType = TypeList.I16
        End With
        With ChTable(105)
            .ShowIndex = ChShowList.EncCosRaw
            .UnitType = UnitList.None
            .DataType = TypeList.I16
        End With

        With ChTable(106)
            .ShowIndex = ChShowList.MainsFreq
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With
        With ChTable(107)
            .ShowIndex = ChShowList.CTW
            .UnitType = UnitList.None
            .DataType = TypeList.U16
        End With

    End Sub

    ''' <summary>
    ''' Order and names of the channel list shown to the user; values run 0 to 77 without gaps so
    ''' HbDataSource can index names by value, and GetChSrcIdx maps each one to its ChSrcList number
    ''' through ChTable.
    ''' </summary>
    Enum ChShowList
        ChOff = 0
        WvGnTheta = 1
        WvGnSwpTmr = 2
        WvGnFreq = 3
        WvGnAmp = 4
        WvGnOut = 5
        VDCFdb = 6
        IaFdb = 7
        IbFdb = 8
        VIn0 = 9
        VIn1 = 10
        RegenSat = 11
        IqRefSoft = 12
        IqRefAux = 13
        ThetaElec = 14
        DdRef = 15
        DqRef = 16
        VdDmd = 17
        VqDmd = 18
        Ialpha = 19
        Ibeta = 20
        IdFdb = 21
        IdRef = 22
        IqFdb = 23
        IqRef = 24
        VelUi = 25
        VelPIOut = 26
        VelIqOut = 27
        VelFFOut = 28
        PosVUi = 29
        PosIUi = 30
        PosRefSoft = 31
        PosRefAux = 32
        PosRefPrfl = 33
        VelRefSoft = 34
        VelRefAux = 35
        VelRefPrfl = 36
        VelDmd = 37
        VelRefStpMgr = 38
        PosDmd = 39
        PosRefStpMgr = 40
        PosFdb = 41
        PosErr = 42
        PosVelOut = 43
        VelRef = 44
        VelFdb = 45
        VelErr = 46
        AccDmd = 47
        AccFdb = 48
        AccErr = 49
        Dout = 50
        Din = 51
        MainISRLoad = 52
        MainISRLoadPeak = 53
        VDCRaw = 54
        IaRaw = 55
        IbRaw = 56
        VIn0Raw = 57
        VIn1Raw = 58
        CtrlLoopCnt = 59
        CtrlLoopLevel = 60
        MachineState = 61
        ErrorCode = 62
        HallCode = 63
        GainIndex = 64
        PosTgtFIFOCnt = 65
        STW = 66
        ErrMapSts = 67
        EncSinFdb = 68
        EncCosFdb = 69
        Analog5V = 70
        PwrStgTemp = 71
        IqCogCmp = 72
        EncSinRaw = 73
        EncCosRaw = 74
        MainsFreq = 75
        CTW = 76
        PosFdbRaw = 77
    End Enum

    ''' <summary>
    ''' Device source numbers, as written to HbChsIndex and stored in channels; they also index
    ''' ChTable. initTable leaves the rsvd and Last members unset, so they decode as None, and since
    ''' values run 0 to 112 without gaps, ChSrcLast is ChTable's upper bound.
    ''' </summary>
    Enum ChSrcList
        ChOff = 0
        WvGnTheta = 1
        WvGnSwpTmr = 2
        WvGnFreq = 3
        WvGnAmp = 4
        WvGnOut = 5
        VDCFdb = 6
        IaFdb = 7
        IbFdb = 8
        VIn0 = 9
        VIn1 = 10
        RegenSat = 11
        IqRefSoft = 12
        IqRefAux = 13
        ThetaElec = 14
        DdRef = 15
        DqRef = 16
        VdDmd = 17
        VqDmd = 18
        Ialpha = 19
        Ibeta = 20
        IdFdb = 21
        IdRef = 22
        IqFdb = 23
        IqRef = 24
        VelUi = 25
        VelPIOut = 26
        VelIqOut = 27
        VelFFOut = 28
        PosVUi = 29
        PosIUi = 30
        EncSinFdb = 31
        EncCosFdb = 32
        V5 = 33
        PwrStgTemp = 34
        IqCogCmp = 35
        F32_rsvd6 = 36
        F32_rsvd7 = 37
        F32_rsvd8 = 38
        ChSrcFloatLast = 39
        PosRefSoft = 40
        PosRefAux = 41
        PosRefPrfl = 42
        VelRefSoft = 43
        VelRefAux = 44
        VelRefPrfl = 45
        VelDmd = 46
        VelRefStpMgr = 47
        PosDmd = 48
        PosRefStpMgr = 49
        PosFdb = 50
        PosErr = 51
        PosVelOut = 52
        VelRef = 53
        VelFdb = 54
        VelErr = 55
        AccDmd = 56
        AccFdb = 57
        AccErr = 58
        PosFdbRaw = 59
        I32_rsvd2 = 60
        I32_rsvd3 = 61
        I32_rsvd4 = 62
        I32_rsvd5 = 63
        I32_rsvd6 = 64
        I32_rsvd7 = 65
        I32_rsvd8 = 66
        ChSrcI32Last = 67
        Dout = 68
        Din = 69
        U32_rsvd1 = 70
        U32_rsvd2 = 71
        U32_rsvd3 = 72
        U32_rsvd4 = 73
        U32_rsvd5 = 74
        U32_rsvd6 = 75
        U32_rsvd7 = 76
        U32_rsvd8 = 77
        ChSrcU32Last = 78
        MainISRLoad = 79
        MainISRLoadPeak = 80
        VDCRaw = 81
        IaRaw = 82
        IbRaw = 83
        VIn0Raw = 84
        VIn1Raw = 85
        I16_rsvd1 = 86
        I16_rsvd2 = 87
        I16_rsvd3 = 88
        I16_rsvd4 = 89
        I16_rsvd5 = 90
        I16_rsvd6 = 91
        I16_rsvd7 = 92
        I16_rsvd8 = 93
        ChSrcI16Last = 94
        CtrlLoopCnt = 95
        CtrlLoopLevel = 96
        MachineState = 97
        ErrorCode = 98
        HallCode = 99
        GainIndex = 100
        PosTgtFIFOCnt = 101
        STW = 102
        ErrMapSts = 103
        EncSinRaw = 104
        EncCosRaw = 105
        MainsFreq = 106
        CTW = 107
        U16_rsvd6 = 108
        U16_rsvd7 = 109
        U16_rsvd8 = 110
        ChSrcU16Last = 111
        ChSrcLast = 112
    End Enum
End Module
