' Fetches and caches the driver's read-only data through the serial agent. RequestData first reads
' a few counts and builds a dictionary whose keys are the entries to fetch, each holding Nothing
' until answered, then asks the agent for every key. agent_NewData and agent_ErrorMessage fill
' that dictionary and count answers in progress. When the count reaches the number of keys,
' FinishRequest detaches the handlers, stops the ten-second timeout and invokes the caller's
' callback; if the timeout fires first, it raises ReceivingErrMsg and closes the agent. The
' properties read the shared dictionary, and Revisions falls back to an offline reader when the
' dictionary is empty.
Imports System.Collections.Concurrent
Imports System.Threading
Imports ComLib

Module ModuleReadOnlyData

#Region "Declaration: Fields and Properties of Unit, Driver"

    ''' <summary>
    ''' Conversion factors: 1 mm is 1,000,000 nm and 1 um is 1,000 nm.
    ''' </summary>
    Public Const NM_TO_MM As Integer = 1000000, NM_TO_UM As Integer = 1000

    ''' <summary>
    ''' Revision record shared by Revisions, which overwrites it on each get, and ValidateRevisions,
    ''' which reads this field directly; ClearData replaces it with an all-zero record.
    ''' </summary>
    Private features As New DriverFeatureRevision
    ''' <summary>
    ''' With no live data the record comes from the offline reader, unless that reader reports
    ''' empty, in which case the record is returned as it stands. With live data each field is
    ''' converted from its dictionary entry, so an entry still Nothing becomes 0, and an entry set
    ''' by agent_ErrorMessage is already 0.
    ''' </summary>
    Public ReadOnly Property Revisions As DriverFeatureRevision
        Get
            If dic.Count = 0 Then
                If ModuleOfflineReader.offlineEmptyCheck() Then Return features
                With features
                    .Bootloader = ModuleOfflineReader.offlineGetFeatureVersion("Bootloader")
                    .RS232 = ModuleOfflineReader.offlineGetFeatureVersion("RS232")
                    .NVMService = ModuleOfflineReader.offlineGetFeatureVersion("NVMService")
                    .Fieldbus = ModuleOfflineReader.offlineGetFeatureVersion("Fieldbus")
                    .Protothread = ModuleOfflineReader.offlineGetFeatureVersion("Protothread")
                    .ControlFunction = ModuleOfflineReader.offlineGetFeatureVersion("ControlFunction")
                    .ControlLoop = ModuleOfflineReader.offlineGetFeatureVersion("ControlLoop")
                    .Commutation = ModuleOfflineReader.offlineGetFeatureVersion("Commutation")
                    .PowerStage = ModuleOfflineReader.offlineGetFeatureVersion("PowerStage")
                    .Autotuner = ModuleOfflineReader.offlineGetFeatureVersion("Autotuner")
                    .FrontPanel = ModuleOfflineReader.offlineGetFeatureVersion("FrontPanel")
                    .DigitalInput = ModuleOfflineReader.offlineGetFeatureVersion("DigitalInput")
                    .DigitalOutput = ModuleOfflineReader.offlineGetFeatureVersion("DigitalOutput")
                    .EncoderFeedback = ModuleOfflineReader.offlineGetFeatureVersion("EncoderFeedback")
                    .AuxiliaryCommand = ModuleOfflineReader.offlineGetFeatureVersion("AuxiliaryCommand")
                    .VirtualMachine = ModuleOfflineReader.offlineGetFeatureVersion("VirtualMachine")
                    .Logger = ModuleOfflineReader.offlineGetFeatureVersion("Logger")
                    .ErrorMapping = ModuleOfflineReader.offlineGetFeatureVersion("ErrorMapping")
                    .EncoderEmulation = ModuleOfflineReader.offlineGetFeatureVersion("EncoderEmulation")
                    .CoggingCompensator = ModuleOfflineReader.offlineGetFeatureVersion("CoggingCompensator")
                    .PositionComparator = ModuleOfflineReader.offlineGetFeatureVersion("PositionComparator")
                End With
                Return features
            Else
                ' PositionComparator is read only when driverRevision exceeds 20, that is when
                ' RequestData added at least 21 revision keys; otherwise that field keeps whatever
                ' value it held.
                With features
                    .Bootloader = dic(ODList.REVBootloader)
                    .RS232 = dic(ODList.REVRS232)
                    .NVMService = dic(ODList.REVNVMService)
                    .Fieldbus = dic(ODList.REVFieldbus)
                    .Protothread = dic(ODList.REVProtothread)
                    .ControlFunction = dic(ODList.REVControlFunction)
                    .ControlLoop = dic(ODList.REVControlLoop)
                    .Commutation = dic(ODList.REVCommutation)
                    .PowerStage = dic(ODList.REVPowerStage)
                    .Autotuner = dic(ODList.REVAutotuner)
                    .FrontPanel = dic(ODList.REVFrontPanel)
                    .DigitalInput = dic(ODList.REVDigitalInput)
                    .DigitalOutput = dic(ODList.REVDigitalOutput)
                    .EncoderFeedback = dic(ODList.REVEncoderFeedback)
                    .AuxiliaryCommand = dic(ODList.REVAuxiliaryCommand)
                    .VirtualMachine = dic(ODList.REVVirtualMachine)
                    .Logger = dic(ODList.REVLogger)
                    .ErrorMapping = dic(ODList.REVErrorMapping)
                    .EncoderEmulation = dic(ODList.REVEncoderEmulation)
                    .CoggingCompensator = dic(ODList.REVCoggingCompensator)
                    '  Avoid old version
                    If driverRevision > 20 Then .PositionComparator = dic(ODList.REVPositionComparator)
                End With
                Return features
            End If
        End Get
    End Property

    ''' <summary>
    ''' Hands out the live dictionary itself, so readers see entries change as answers arrive and
    ''' see it emptied by ClearData or a new RequestData.
    ''' </summary>
    Public ReadOnly Property RODic As ConcurrentDictionary(Of ComLib.ODList, Object)
        Get
            Return dic
        End Get
    End Property

    ''' <summary>
    ''' The keys are exactly what the current request asks for, and a value of Nothing means not yet
    ''' answered; RequestData decides the key set and the two agent handlers fill the values.
    ''' </summary>
    Private dic As New ConcurrentDictionary(Of ComLib.ODList, Object)
    ''' <summary>
    ''' Answers counted for the current request and compared with dic.Count to detect completion;
    ''' the timeout timer also reads it, on a thread-pool thread.
    ''' </summary>
    Private progress As Integer = 0
    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Callback of the pending RequestData, invoked by FinishRequest once every key is answered.
    ''' </summary>
    Private callbackObj As Threading.WaitCallback = Nothing
    Private pwmFreq As UInteger = 0

    ''' <summary>
    ''' Form the waiting dialog is shown over; ClearData, FinishRequest and the timeout each close
    ''' that dialog and drop this reference.
    ''' </summary>
    Private target As System.Windows.Forms.Form = Nothing

#End Region

    ''' <summary>
    ''' Each get rewrites the array RequestData sized from DInFuncCnt with the entries from
    ''' REVDInFuncName0 onward and returns that same instance, so references taken earlier see the
    ''' refresh; an unanswered entry leaves Nothing in its slot.
    ''' </summary>
    Public ReadOnly Property DIFuncName_LUT As String()
        Get
            For i = 0 To dInFuncNames.Count - 1
                dInFuncNames(i) = RODic.Item(CType(ODList.REVDInFuncName0 + i, ODList))
            Next
            Return dInFuncNames
        End Get
    End Property
    Private dInFuncNames As String()

    ''' <summary>
    ''' Same refresh as DIFuncName_LUT, over the entries from REVDOutFuncName0, sized by
    ''' DOutFuncCnt.
    ''' </summary>
    Public ReadOnly Property DOFuncName_LUT As String()
        Get
            For i = 0 To dOutFuncNames.Count - 1
                dOutFuncNames(i) = RODic.Item(CType(ODList.REVDOutFuncName0 + i, ODList))
            Next
            Return dOutFuncNames
        End Get
    End Property
    Private dOutFuncNames As String()

    ''' <summary>
    ''' Same refresh, over the entries from REVHMErrCodeName0, sized by HMErrCodeCnt.
    ''' </summary>
    Public ReadOnly Property HmErrCode_LUT As String()
        Get
            For i = 0 To hmErrCodeNames.Count - 1
                hmErrCodeNames(i) = RODic.Item(CType(ODList.REVHMErrCodeName0 + i, ODList))
            Next
            Return hmErrCodeNames
        End Get
    End Property
    Private hmErrCodeNames As String()

    ''' <summary>
    ''' The array is rebuilt only when a request gets a numeric ATErrCodeCnt; otherwise it keeps
    ''' what the previous request left.
    ''' </summary>
    Public ReadOnly Property AtErrCode_LUT As String()
        Get
            For i = 0 To atErrorCodeNames.Count - 1
                atErrorCodeNames(i) = RODic.Item(CType(ODList.REVATErrCode0 + i, ODList))
            Next
            Return atErrorCodeNames
        End Get
    End Property
    Private atErrorCodeNames As String()

    ''' <summary>
    ''' Please reget this array when receiving complete data.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SupportEncoder_LUT As UShort()
        Get
            Return supportEncoders
        End Get
    End Property
    ''' <summary>
    ''' Replaced by a new array on every RequestData and set to {0} unless the encoder feedback
    ''' revision exceeds 4; its entries are read directly rather than through dic, so they never
    ''' count toward progress.
    ''' </summary>
    Private supportEncoders As UShort()

    ''' <summary>
    ''' Returns 0 when the key is absent, and also while the key is present but unanswered, since
    ''' converting Nothing to UInteger yields 0.
    ''' </summary>
    Public ReadOnly Property PWMFrequency() As UInteger
        Get
            If RODic.ContainsKey(ODList.PWMFrequency) Then
                Return CType(RODic(ODList.PWMFrequency), UInteger)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same fallback as PWMFrequency: 0 for a missing or unanswered entry.
    ''' </summary>
    Public ReadOnly Property OutputContinuousCurrent As Integer
        Get
            If RODic.ContainsKey(ODList.OutputContinuousCurrent) Then
                Return CType(RODic(ODList.OutputContinuousCurrent), Integer)
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property OutputPeakCurrent As Integer
        Get
            If RODic.ContainsKey(ODList.OutputPeakCurrent) Then
                Return CType(RODic(ODList.OutputPeakCurrent), Integer)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns {total, no-limit, limit-active} counts only when all three keys exist, else Nothing;
    ''' an unanswered entry becomes 0 through CInt.
    ''' </summary>
    Public ReadOnly Property DInPinCnt() As Integer()
        Get
            If RODic.ContainsKey(ODList.DInPinCnt) AndAlso RODic.ContainsKey(ODList.DInNoLimitPinCnt) AndAlso _
                RODic.ContainsKey(ODList.DInLimitActivePinCnt) Then
                Return New Integer() {CInt(RODic(ODList.DInPinCnt)), _
                                      CInt(RODic(ODList.DInNoLimitPinCnt)), _
                                      CInt(RODic(ODList.DInLimitActivePinCnt))}
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns {total, no-motor-on, motor-on} counts only when all three keys exist, else Nothing.
    ''' </summary>
    Public ReadOnly Property DOutPinCnt() As Integer()
        Get
            If RODic.ContainsKey(ODList.DOutPinCnt) AndAlso _
                RODic.ContainsKey(ODList.DOutNoMotorOnPinCnt) AndAlso _
                RODic.ContainsKey(ODList.DOutMotorOnPinCnt) Then
                Return New Integer() {CInt(RODic(ODList.DOutPinCnt)), _
                                      CInt(RODic(ODList.DOutNoMotorOnPinCnt)), _
                                      CInt(RODic(ODList.DOutMotorOnPinCnt))}
            Else
                Return Nothing
            End If
        End Get
    End Property

#Region "Driver Revision Verification"

    ''' <summary>
    ''' Checks the record last written by Revisions, not fresh data, so read Revisions first.
    ''' </summary>
    Public Function ValidateRevisions() As String
        ' One minimum per field of DriverFeatureRevision, paired by position with the array
        ' GetFields returns, so its 21 entries must match the structure's 21 fields.
        Dim defaultLowestRevs As Integer() = {1, 3, 0, 1, 1, 5, 3, 2, 5, 1, 0, 2, 2, 3, 2, 1, 4, 2, 0, 0, 1}
        Dim ft As Type = GetType(DriverFeatureRevision)
        Dim ff As Reflection.FieldInfo() = ft.GetFields()
        For i = 0 To ff.Length - 1
            ' The first field below its minimum ends the check: a field holding 2 against a
            ' minimum of 3 returns "Non-support <name> ver.: 2", and an empty string means every
            ' field passed.
            If ff(i).GetValue(features) < defaultLowestRevs(i) Then
                Return "Non-support " & ff(i).Name & " ver.: " & ff(i).GetValue(features)
            End If
        Next
        Return ""
    End Function

#End Region

    ''' <summary>
    ''' One-shot ten-second timeout for the current request; whichever path ends the request
    ''' disposes it and sets it to Nothing.
    ''' </summary>
    Private checkReceive As Threading.Timer = Nothing
    ''' <summary>
    ''' APIVersion from the last request, which is also the number of revision keys that request
    ''' added.
    ''' </summary>
    Private driverRevision As Integer = 0

    ''' <summary>
    ''' Abandons any pending request: the handlers are detached before the dictionary is cleared,
    ''' the timer stops, the revision record is zeroed and the pending callback is dropped. The
    ''' callback passed here runs synchronously before the waiting dialog closes. progress is not
    ''' reset here; RequestData resets it.
    ''' </summary>
    Public Sub ClearData(ByVal [callback] As Threading.WaitCallback)
        RemoveHandler agent.NewData, AddressOf agent_NewData
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        dic.Clear()
        If IsNothing(checkReceive) = False Then
            checkReceive.Dispose()
            checkReceive = Nothing
        End If
        clearRequestAndReceive()
        features = New DriverFeatureRevision()
        callbackObj = Nothing
        [callback].Invoke(Nothing)
        If Not target Is Nothing Then
            ModuleCrossThreads.CloseWaiting(target)
            target = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A key counts only on its first real answer, because the increment happens while the stored
    ''' value is still Nothing, and keys outside dic are ignored. The non-zero test keeps an empty
    ''' dictionary (0 = 0) from finishing. For example, with 40 keys, 38 values and 2 errors bring
    ''' progress to 40 and call FinishRequest.
    ''' </summary>
    Private Sub agent_NewData(ByVal index As ComLib.ODList, ByVal value As Object)
        If dic.ContainsKey(index) Then
            If dic(index) Is Nothing Then Interlocked.Increment(progress)
            dic(index) = value
        End If
        If progress = dic.Count AndAlso progress <> 0 Then FinishRequest()
    End Sub

    ''' <summary>
    ''' A failed read still counts toward completion. Revision keys, the enum range REVBootloader to
    ''' REVPositionComparator, get 0 so that Revisions reports version 0; other keys stay Nothing.
    ''' Unlike agent_NewData, the increment does not check whether the key was already answered.
    ''' </summary>
    Private Sub agent_ErrorMessage(ByVal index As ComLib.ODList, ByVal msg As String)
        If dic.ContainsKey(index) Then
            Select Case index
                Case ComLib.ODList.REVBootloader To ComLib.ODList.REVPositionComparator
                    dic(index) = 0
            End Select
            Interlocked.Increment(progress)
        End If
        If progress = dic.Count Then FinishRequest()
    End Sub

    ''' <summary>
    ''' Ends a request once every key has answered or failed: the handlers and the timeout go, the
    ''' units are set up, the callback runs and the waiting dialog closes.
    ''' </summary>
    Private Sub FinishRequest()
        RemoveHandler agent.NewData, AddressOf agent_NewData
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        InitUnit()
        If IsNothing(checkReceive) = False Then
            checkReceive.Dispose()
            checkReceive = Nothing
        End If
        ' Runs on whichever thread raised the agent event, before the waiting dialog closes.
        callbackObj.Invoke(Nothing)
        ModuleCrossThreads.CloseWaiting(target)
        target = Nothing
    End Sub

    ''' <summary>
    ''' As an Async Sub it cannot be awaited, so completion is reported only through the callback
    ''' and a timeout only through ReceivingErrMsg. The timeout is armed before the count reads, so
    ''' its ten seconds cover them as well.
    ''' </summary>
    Public Async Sub RequestData(ByVal parent As System.Windows.Forms.Form, ByVal [callback] As Threading.WaitCallback)

        ' A request while connected (Main_CheckStatus after Scope) reads every key again, so the
        ' values of the last request are dropped: agent_NewData counts only keys still Nothing.
        dic.Clear()
        Interlocked.Exchange(progress, 0)
        target = parent
        ModuleCrossThreads.ShowWaiting(target)
        ' Fires once after 10000 ms on a thread-pool thread unless FinishRequest or ClearData
        ' disposes it first. It snapshots progress to tell partial data (some answers) from
        ' silence (none), raises the matching message, then closes the agent.
        checkReceive = New Threading.Timer(
            Sub()
                Dim tmp As Integer = progress
                ModuleCrossThreads.CloseWaiting(target)
                RemoveHandler agent.NewData, AddressOf agent_NewData
                RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
                If IsNothing(checkReceive) = False Then
                    checkReceive.Dispose()
                    checkReceive = Nothing
                End If
                DBG("10s no receive !", True)
                If tmp > 0 Then
                    RaiseEvent ReceivingErrMsg("Doesn't receive correct data in 10 seconds." + vbNewLine + "Please reconnect.")
                Else
                    RaiseEvent ReceivingErrMsg("Doesn't receive any data in 10 seconds." + vbNewLine + "Please reset the serial port.")
                End If
                Interlocked.Exchange(progress, 0)
                agent.Close(True)
            End Sub, Nothing, 10000, Threading.Timeout.Infinite)

        ' All six calls are made before the first Await, and their results are then consumed in a
        ' fixed order.
        Dim apiVersionOD = GetValueAsync(ODList.APIVersion)
        Dim hmErrCodeCntOD = GetValueAsync(ODList.HMErrCodeCnt)
        Dim atErrCodeCntOD = GetValueAsync(ODList.ATErrCodeCnt)
        Dim dInFuncCntOD = GetValueAsync(ODList.DInFuncCnt)
        Dim dOutFuncCntOD = GetValueAsync(ODList.DOutFuncCnt)
        Dim encoderFbRevOD = GetValueAsync(ODList.REVEncoderFeedback)

        ' APIVersion doubles as the revision key count: a value of 21 adds REVBootloader+0 through
        ' REVBootloader+20, and a driverRevision of 21 lets Revisions read PositionComparator.
        Dim cnt As Integer = Await apiVersionOD
        driverRevision = cnt
        For i = 0 To cnt - 1
            dic.TryAdd(CType(ODList.REVBootloader + i, ComLib.ODList), Nothing)
        Next

        cnt = Await dInFuncCntOD
        ' New String(cnt - 1) {} holds cnt slots, so a count of 0 gives an empty array and adds no
        ' keys.
        dInFuncNames = New String(cnt - 1) {}
        For i = 0 To cnt - 1
            dic.TryAdd(CType(ODList.REVDInFuncName0 + i, ODList), Nothing)
        Next

        cnt = Await dOutFuncCntOD
        dOutFuncNames = New String(cnt - 1) {}
        For i = 0 To cnt - 1
            dic.TryAdd(CType(ODList.REVDOutFuncName0 + i, ODList), Nothing)
        Next

        cnt = Await hmErrCodeCntOD
        hmErrCodeNames = New String(cnt - 1) {}
        For i = 0 To cnt - 1
            dic.TryAdd(CType(ODList.REVHMErrCodeName0 + i, ODList), Nothing)
        Next

        ' Awaiting the completed task a second time returns the same value.
        If IsNumeric(Await atErrCodeCntOD) Then
            cnt = Await atErrCodeCntOD
            atErrorCodeNames = New String(cnt - 1) {}
            For i = 0 To cnt - 1
                dic.TryAdd(CType(ODList.REVATErrCode0 + i, ODList), Nothing)
            Next
        End If

        supportEncoders = New UShort() {0}
        ' The encoder count and each encoder are read one awaited call at a time, before any key
        ' read is sent.
        If Await encoderFbRevOD > 4 Then
            cnt = Await GetValueAsync(ODList.SupportedEncoderCnt)
            supportEncoders = New UShort(cnt - 1) {}
            For i = 0 To cnt - 1
                supportEncoders(i) = CType(Await GetValueAsync(CType(ODList.SupportedEncoder0 + i, ODList)), UShort)
            Next
        End If

        'add support based on revision infomation.
        dic.TryAdd(ODList.BusVoltage, Nothing)
        dic.TryAdd(ODList.MotorTemperature, Nothing)
        dic.TryAdd(ODList.Actuating, Nothing)
        dic.TryAdd(ODList.OutputContinuousCurrent, Nothing)
        dic.TryAdd(ODList.OutputPeakCurrent, Nothing)
        dic.TryAdd(ODList.PWMFrequency, Nothing)
        dic.TryAdd(ODList.DriverTemperature, Nothing)
        dic.TryAdd(ODList.MotorContinuousCurrent, Nothing)

        ' TryAdd leaves a key that is already present untouched, so no entry is added twice.
        dic.TryAdd(ODList.SensorSamplingPeriod, Nothing)
        dic.TryAdd(ODList.ControlPolePeriod, Nothing)

        ' These are the keys behind DInPinCnt and DOutPinCnt, and each of those properties needs
        ' all three of its keys.
        dic.TryAdd(ODList.DInPinCnt, Nothing)
        dic.TryAdd(ODList.DInNoLimitPinCnt, Nothing)
        dic.TryAdd(ODList.DInLimitActivePinCnt, Nothing)
        dic.TryAdd(ODList.DOutPinCnt, Nothing)
        dic.TryAdd(ODList.DOutNoMotorOnPinCnt, Nothing)
        dic.TryAdd(ODList.DOutMotorOnPinCnt, Nothing)

        ' Stored only after all the awaits, just before the reads, so that FinishRequest invokes
        ' this request's callback.
        callbackObj = [callback]

        ' RemoveHandler before AddHandler keeps one subscription per handler even across repeated
        ' requests, since removing an absent handler does nothing.
        Interlocked.Exchange(progress, 0)
        RemoveHandler agent.NewData, AddressOf agent_NewData
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        AddHandler agent.NewData, AddressOf agent_NewData
        AddHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        ' Each Read's answer comes back through agent_NewData or agent_ErrorMessage.
        For Each key As ODList In dic.Keys
            agent.Read(key)
        Next
    End Sub

    ''' <summary>
    ''' One revision number per firmware feature. Revisions fills it and ValidateRevisions compares
    ''' it field by field with its table of minimums.
    ''' </summary>
    Public Structure DriverFeatureRevision
        Public Bootloader As UShort
        Public RS232 As UShort
        Public Fieldbus As UShort
        Public NVMService As UShort
        Public Protothread As UShort
        Public ControlFunction As UShort
        Public ControlLoop As UShort
        Public Commutation As UShort
        Public PowerStage As UShort
        Public Autotuner As UShort
        Public FrontPanel As UShort
        Public DigitalInput As UShort
        Public DigitalOutput As UShort
        Public EncoderFeedback As UShort
        Public AuxiliaryCommand As UShort
        Public Logger As UShort
        Public VirtualMachine As UShort
        Public ErrorMapping As UShort
        Public EncoderEmulation As UShort
        Public CoggingCompensator As UShort
        Public PositionComparator As UShort
    End Structure

#Region "Public Event"

    ''' <summary>
    ''' Raised only from the timeout timer, so handlers run on a thread-pool thread rather than the
    ''' form's thread.
    ''' </summary>
    Public Event ReceivingErrMsg(ByVal str As String)

#End Region

End Module
