' Watches a drive over a shared serial agent for faults, and turns raw error codes into short
' names, descriptions and suggested actions. When the agent reports a connection, the module works
' out the drive's start time and subscribes to the heartbeat, the agent's data event and a 500 ms
' timer; a disconnection removes those three subscriptions. Each heartbeat tests bit 3 of the
' status word. While that bit is set, the timer keeps requesting ErrorState and every nonzero
' reply is raised as NewError; when it clears, one NoError is raised and polling stops. ClearFault
' pulses bit 7 of the control word.
Imports ComLib

Module ModuleErrorHandler

	''' <summary>
	''' Raised with a nonzero code read from ErrorState, or with EC_301_NoError once the fault bit
	''' drops. It runs on whatever thread the heartbeat or the agent's data event fires on, so
	''' handlers cannot count on the UI thread.
	''' </summary>
	Public Event NewError(ByVal errCode As ErrorCode_List)

    ''' <summary>
    ''' WithEvents is needed for the Handles clause on agent_StatusChanged. NewData, by contrast, is
    ''' attached by hand only while connected.
    ''' </summary>
    Private WithEvents agent As RS232Agent
    ''' <summary>
    ''' Set to a 500 ms period. Its Elapsed handler is attached only between a connect and a
    ''' disconnect, so ticks before the first connection do nothing.
    ''' </summary>
    Private readTimer As System.Timers.Timer
    ''' <summary>
    ''' Stays at the default Date until initDate finishes both reads after a connection.
    ''' </summary>
    Private startDate As Date

    ''' <summary>
    ''' Names start with EC_301, EC_402 or EC_TALSALIA. GetErrorName keeps only the part after the
    ''' last underscore, so each short name depends on where the underscores sit.
    ''' </summary>
    Enum ErrorCode_List
        ''' <summary>
        ''' The upper digits group the codes by kind: &amp;H2xxx current, &amp;H3xxx voltage,
        ''' &amp;H4xxx temperature, &amp;H5xxx hardware, &amp;H6xxx software, &amp;H7xxx additional
        ''' modules, &amp;H8xxx monitoring, &amp;H9xxx external, &amp;HFxxx additional functions and
        ''' &amp;HFFxx device specific. Zero is the only value that agent_NewData drops instead of
        ''' raising.
        ''' </summary>
        EC_301_NoError = 0
        EC_301_GenericError = &H1000
        EC_301_CurrentGenericError = &H2000
        EC_301_CurrentCANopenDeviceInputSideGeneric = &H2100
        EC_402_ShortCircuit_EarthLeakage_Input = &H2110
        EC_402_EarthLeakage_Input = &H2120
        EC_402_EarthLeakagePhaseL1 = &H2121
        EC_402_EarthLeakagePhaseL2 = &H2122
        EC_402_EarthLeakagePhaseL3 = &H2123
        EC_402_ShortCircuit_Input = &H2130
        EC_402_ShortCircuitPhasesL1L2 = &H2131
        EC_402_ShortCircuitPhasesL2L3 = &H2132
        EC_402_ShortCircuitPhasesL3L1 = &H2133
        EC_301_CurrentInsideTheCANopenDeviceGeneric = &H2200
        EC_402_InternalCurrentNo1 = &H2211
        EC_402_InternalCurrentNo2 = &H2212
        EC_402_OverCurrentInRampFunction = &H2213
        EC_402_OverCurrentInTheSequence = &H2214
        EC_402_ContinuousOverCurrent_DeviceInternal = &H2220
        EC_402_ContinuousOverCurrentNo1_DeviceInternal = &H2221
        EC_402_ContinuousOverCurrentNo2_DeviceInternal = &H2222
        EC_402_ShortCircuit_EarthLeakage_DeviceInternal = &H2230
        EC_402_EarthLeakage_DeviceInternal = &H2240
        EC_402_ShortCircuit_DeviceInternal = &H2250
        EC_301_CurrentCANopenDeviceOutputSideGeneric = &H2300
        EC_402_ContinuousOverCurrent_MotorSide = &H2310
        EC_402_ContinuousOverCurrentNo1_MotorSide = &H2311
        EC_402_ContinuousOverCurrentNo2_MotorSide = &H2312
        EC_402_ShortCircuit_EarthLeakage_MotorSide = &H2320
        EC_402_EarthLeakage_MotorSide = &H2330
        EC_402_EarthLeakagePhaseU = &H2331
        EC_402_EarthLeakagePhaseV = &H2332
        EC_402_EarthLeakagePhaseW = &H2333
        EC_402_ShortCircuit_MotorSide = &H2340
        EC_402_ShortCircuitPhasesUV = &H2341
        EC_402_EarthLeakagePhaseVW = &H2342
        EC_402_EarthLeakagePhaseWU = &H2343
        EC_402_LoadLevelFault_I2T_ThermalState = &H2350
        EC_402_LoadLevelWarning_I2T_ThermalState = &H2351
        EC_301_VoltageGenericError = &H3000
        EC_301_MainsVoltageGeneric = &H3100
        EC_402_MainsOverVoltage = &H3110
        EC_402_MainsOverVoltagePhaseL1 = &H3111
        EC_402_MainsOverVoltagePhaseL2 = &H3112
        EC_402_MainsOverVoltagePhaseL3 = &H3113
        EC_402_MainsUnderVoltage = &H3120
        EC_402_MainsUnderVoltagePhaseL1 = &H3121
        EC_402_MainsUnderVoltagePhaseL2 = &H3122
        EC_402_MainsUnderVoltagePhaseL3 = &H3123
        EC_402_PhaseFailure = &H3130
        EC_402_PhaseFailureL1 = &H3131
        EC_402_PhaseFailureL2 = &H3132
        EC_402_PhaseFailureL3 = &H3133
        EC_402_PhaseSequence = &H3134
        EC_402_MainsFrequency = &H3140
        EC_402_MainsFrequencyTooGreat = &H3141
        EC_402_MainsFrequencyTooSmall = &H3142
        EC_301_VoltageInsideTheCANopenDeviceGeneric = &H3200
        EC_402_DCLinkOverVoltage = &H3210
        EC_402_OverVoltageNo1 = &H3211
        EC_402_OverVoltageNo2 = &H3212
        EC_402_DCLinkUnderVoltage = &H3220
        EC_402_UnderVoltageNo1 = &H3221
        EC_402_UnderVoltageNo2 = &H3222
        EC_402_LoadError = &H3230
        EC_301_OutputVoltageGeneric = &H3300
        ''' <summary>
        ''' Declared ahead of &amp;H3310 to &amp;H3331 but valued after them. Declaration order has
        ''' no effect on GetName or on the Select Case lookups.
        ''' </summary>
        EC_TALSALIA_OutputVoltageExt5V = &H3380
        EC_402_OutputOverVoltage = &H3310
        EC_402_OutputOverVoltagePhaseU = &H3311
        EC_402_OutputOverVoltagePhaseV = &H3312
        EC_402_OutputOverVoltagePhaseW = &H3313
        EC_402_ArmatureCircuit = &H3320
        EC_402_ArmatureCircuitInterrupted = &H3321
        EC_402_FieldCircuit = &H3330
        EC_402_FieldCircuitInterrupted = &H3331
        EC_301_TemperatureGenericError = &H4000
        EC_301_AmbientTemperatureGeneric = &H4100
        EC_402_ExcessAmbientTemperature = &H4110
        EC_402_TooLowAmbientTemperature = &H4120
        EC_402_TemperatureSupplyAir = &H4130
        EC_402_TemperatureAirOutlet = &H4140
        EC_301_DeviceTemperatureGeneric = &H4200
        EC_402_ExcessTemperatureDevice = &H4210
        EC_402_TooLowTemperatureDevice = &H4220
        EC_402_TemperatureDrive = &H4300
        EC_402_ExcessTemperatureDrive = &H4310
        EC_402_TooLowTemperatureDrive = &H4320
        EC_TALSALIA_ExcessTemperatureMotor = &H4380
        EC_402_TemperatureSupply = &H4400
        EC_402_ExcessTemperatureSupply = &H4410
        EC_402_TooLowTemperatureSupply = &H4420
        EC_301_CANopenDeviceHardwareGenericError = &H5000
        EC_402_SupplyGeneric = &H5100
        EC_402_SupplyLowVoltage = &H5110
        EC_402_U1SupplyPosNeg15V = &H5111
        EC_402_U2SupplyPos24V = &H5112
        EC_402_U3SupplyPos5V = &H5113
        EC_402_U4ManufacturerSpecific = &H5114
        EC_402_U5ManufacturerSpecific = &H5115
        EC_402_U6ManufacturerSpecific = &H5116
        EC_402_U7ManufacturerSpecific = &H5117
        EC_402_U8ManufacturerSpecific = &H5118
        EC_402_U9ManufacturerSpecific = &H5119
        EC_402_SupplyIntermediateCircuit = &H5120
        EC_402_ControlDeviceHardware = &H5200
        EC_402_MeasurementCircuitHW = &H5210
        EC_402_ComputingCircuit = &H5220
        EC_402_OperatingUnit = &H5300
        EC_402_PowerSection = &H5400
        EC_402_OutputStages = &H5410
        EC_402_Chopper = &H5420
        EC_402_InputStages = &H5430
        EC_402_Contacts = &H5440
        EC_402_Contact1ManufacturerSpecific = &H5441
        EC_402_Contact2ManufacturerSpecific = &H5442
        EC_402_Contact3ManufacturerSpecific = &H5443
        EC_402_Contact4ManufacturerSpecific = &H5444
        EC_402_Contact5ManufacturerSpecific = &H5445
        EC_402_Fuses = &H5450
        EC_402_S1L1 = &H5451
        EC_402_S2L2 = &H5452
        EC_402_S3L3 = &H5453
        EC_402_S4ManufacturerSpecific = &H5454
        EC_402_S5ManufacturerSpecific = &H5455
        EC_402_S6ManufacturerSpecific = &H5456
        EC_402_S7ManufacturerSpecific = &H5457
        EC_402_S8ManufacturerSpecific = &H5458
        EC_402_S9ManufacturerSpecific = &H5459
        EC_402_HardwareMemory = &H5500
        EC_402_RAM = &H5510
        EC_402_ROM_EPROM = &H5520
        EC_402_EEPROM = &H5530
        EC_301_CANopenDeviceSoftwareGenericError = &H6000
        EC_402_SoftwareReset_Watchdog = &H6010
        EC_301_InternalSoftwareGeneric = &H6100
        EC_TALSALIA_WatchDog = &H6181
        EC_301_UserSoftwareGeneric = &H6200
        EC_TALSALIA_VMProgrammeCrash = &H62F0
        EC_TALSALIA_VMCodeInvalid = &H62F1
        EC_301_DataSetGeneric = &H6300
        EC_402_DataRecordNo1 = &H6301
        EC_402_DataRecordNo2 = &H6302
        EC_402_DataRecordNo3 = &H6303
        EC_402_DataRecordNo4 = &H6304
        EC_402_DataRecordNo5 = &H6305
        EC_402_DataRecordNo6 = &H6306
        EC_402_DataRecordNo7 = &H6307
        EC_402_DataRecordNo8 = &H6308
        EC_402_DataRecordNo9 = &H6309
        EC_402_DataRecordNo10 = &H630A
        EC_402_DataRecordNo11 = &H630B
        EC_402_DataRecordNo12 = &H630C
        EC_402_DataRecordNo13 = &H630D
        EC_402_DataRecordNo14 = &H630E
        EC_402_DataRecordNo15 = &H630F
        EC_402_LossOfParameters = &H6310
        EC_402_ParameterError = &H6320
        EC_301_AdditionalModulesGenericError = &H7000
        EC_402_Power = &H7100
        EC_402_BrakeChopper = &H7110
        EC_402_FailureBrakeChopper = &H7111
        EC_402_OverCurrentBrakeChopper = &H7112
        EC_402_ProtectiveCircuitBrakeChopper = &H7113
        EC_402_Motor = &H7120
        EC_402_MotorBlocked = &H7121
        EC_402_MotorErrorOrCommutationMalfunc = &H7122
        EC_402_MotorTilted = &H7123
        EC_402_MeasurementCircuit = &H7200
        EC_402_Sensor = &H7300
        EC_402_TachoFault = &H7301
        EC_402_TachoWrongPolarity = &H7302
        EC_402_Resolver1Fault = &H7303
        EC_402_Resolver2Fault = &H7304
        EC_402_FeedbackSensorFault = &H7305
        EC_402_PositionSensor1 = &H7306
        EC_402_PositionSensor2 = &H7307
        EC_402_Speed = &H7310
        EC_402_Position = &H7320
        EC_402_ComputationCircuit = &H7400
        EC_402_Communication = &H7500
        EC_402_SerialInterfaceNo1 = &H7510
        EC_402_SerialInterfaceNo2 = &H7520
        EC_402_DataStorage_External = &H7600
        EC_301_MonitoringGenericError = &H8000
        EC_301_CommunicationGeneric = &H8100
        EC_301_CANOverrun_ObjectsLost = &H8110
        EC_301_CANInErrorPassiveMode = &H8120
        EC_301_LifeGuardErrorOrHeartbeatError = &H8130
        EC_301_recoveredFromBusOff = &H8140
        EC_301_CANIDCollision = &H8150
        EC_TALSALIA_CANInBusOff = &H8180
        EC_301_ProtocolErrorGeneric = &H8200
        EC_301_PDONotProcessedDueToLengthError = &H8210
        EC_301_PDOLengthExceeded = &H8220
        EC_301_DAMMPDONotProcessed = &H8230
        EC_301_UnexpectedSYNCDataLength = &H8240
        EC_301_RPDOTimeout = &H8250
        EC_402_TorqueControl = &H8300
        EC_402_ExcessTorque = &H8311
        EC_402_DifficultStartUp = &H8312
        EC_402_StandstillTorque = &H8313
        EC_402_InsufficientTorque = &H8321
        EC_402_TorqueFault = &H8331
        EC_402_VelocitySpeedController = &H8400
        EC_TALSALIA_OverVelocityAbsolute = &H8481
        EC_402_PositionController = &H8500
        EC_402_PositioningController = &H8600
        EC_402_FollowingError = &H8611
        EC_402_ReferenceLimit = &H8612
        EC_402_HomingError = &H8613
        EC_TALSALIA_PositionLimitAbsolute = &H8681
        EC_TALSALIA_PositionLimitMinimum = &H8682
        EC_TALSALIA_PositionLimitMaximum = &H8683
        EC_402_SyncController = &H8700
        EC_402_WindingController = &H8800
        EC_402_ProcessDataMonitoring = &H8900
        EC_402_ControlMonitoring = &H8A00
        EC_301_ExternalErrorGenericError = &H9000
        EC_TALSALIA_ExternalAlarmDigitalInput = &H90F0
        EC_301_AdditionalFunctionsGenericError = &HF000
        EC_402_Deceleration = &HF001
        EC_402_SubSynchronousRun = &HF002
        EC_402_StrokeOperation = &HF003
        EC_402_ControlAdditionalFunctions = &HF004
        ''' <summary>
        ''' Values from &amp;HFF01 to &amp;HFF0D extend the device-specific group.
        ''' GetErrorDescription covers only some of them.
        ''' </summary>
        EC_301_DeviceSpecificGenericError = &HFF00
        EC_TALSALIA_MainISROverload = &HFF01
        EC_TALSALIA_CurrentSensorU = &HFF02
        EC_TALSALIA_CurrentSensorV = &HFF03
        EC_TALSALIA_SystemFault = &HFF04
        EC_TALSALIA_HallSensorCodeInvalid = &HFF05
        EC_TALSALIA_MotorCtrlFSMInvalid = &HFF06
        EC_TALSALIA_MotorCtrlOpModeInvalid = &HFF07
        EC_TALSALIA_CommutationRequired = &HFF08
        EC_TALSALIA_ExtEnableSwitch = &HFF09
        EC_TALSALIA_ExtInhibitSwitch = &HFF0A
        EC_TALSALIA_STO = &HFF0B
        EC_TALSALIA_CtrlFuncConfigInvalid = &HFF0C
        EC_TALSALIA_Test = &HFF0D
    End Enum

    ''' <summary>
    ''' Returns the short display name of a code.
    ''' </summary>
    Function GetErrorName(ByVal idx As ErrorCode_List) As String

        Dim name As String = ""
        Try
            ' Enum.GetName returns Nothing for a value that has no member, such as a code the
            ' drive sends that is not declared here. The next line then throws, and the Catch
            ' turns that into an empty string.
            name = [Enum].GetName(GetType(ErrorCode_List), idx)
            ' Only the text after the last underscore is kept. For example,
            ' EC_402_ShortCircuit_EarthLeakage_DeviceInternal gives "DeviceInternal", and
            ' EC_TALSALIA_STO gives "STO".
            Return name.Substring(name.LastIndexOf("_") + 1)
        Catch ex As Exception
            ' An undefined code therefore gives "", the same result the two lookups below give for
            ' codes they do not list.
            name = ""
            Return name
        End Try
    End Function

    ''' <summary>
    ''' Gives readable text for a hand-picked subset of codes; every other code falls to Case Else
    ''' and gets "". CurrentSensorU and CurrentSensorV share the same text, so callers cannot tell
    ''' them apart from this result alone.
    ''' </summary>
    Function GetErrorDescription(ByVal idx As ErrorCode_List) As String
        Select Case idx
            Case ErrorCode_List.EC_402_ContinuousOverCurrent_DeviceInternal
                Return "Power stage short"
            Case ErrorCode_List.EC_402_ContinuousOverCurrent_MotorSide
                Return "Current exceed limit"
            Case ErrorCode_List.EC_402_MainsFrequencyTooGreat
                Return "Mains AC frequency too high"
            Case ErrorCode_List.EC_402_MainsFrequencyTooSmall
                Return "Mains AC frequency too low or AC disconnected"
            Case ErrorCode_List.EC_402_DCLinkOverVoltage
                Return "DC capacitor over voltage"
            Case ErrorCode_List.EC_402_DCLinkUnderVoltage
                Return "DC capacitor under voltage"
            Case ErrorCode_List.EC_TALSALIA_OutputVoltageExt5V
                Return "5V output overload"
            Case ErrorCode_List.EC_402_ExcessTemperatureDrive
                Return "Temperature over safe limit"
            Case ErrorCode_List.EC_TALSALIA_ExcessTemperatureMotor
                Return "Motor over temperature"
            Case ErrorCode_List.EC_402_ROM_EPROM
                Return "Factory calibration lost"
            Case ErrorCode_List.EC_402_EEPROM
                Return "Stored parameter lost"
            Case ErrorCode_List.EC_301_InternalSoftwareGeneric
                Return "Internal software error"
            Case ErrorCode_List.EC_TALSALIA_VMProgrammeCrash
                Return "Illegal instruction from VM" 'GUI software
            Case ErrorCode_List.EC_TALSALIA_VMCodeInvalid
                Return "Attempt to execute invalid VM" 'MC firmware
            Case ErrorCode_List.EC_402_MotorBlocked
                Return "Motor stuck triggered"
            Case ErrorCode_List.EC_402_MotorErrorOrCommutationMalfunc
                Return "Phase find sequence encounter"
            Case ErrorCode_List.EC_402_FeedbackSensorFault
                Return "Encoder feedback error"
            Case ErrorCode_List.EC_402_PositionSensor1
                Return "Auxiliary encoder error"
            Case ErrorCode_List.EC_TALSALIA_OverVelocityAbsolute
                Return "Velocity feedback over velocity"
            Case ErrorCode_List.EC_402_FollowingError
                Return "Position error satisfy following error"
            Case ErrorCode_List.EC_TALSALIA_PositionLimitMinimum
                Return "Position feedback under limit"
            Case ErrorCode_List.EC_TALSALIA_PositionLimitMaximum
                Return "Position feedback over limit"
            Case ErrorCode_List.EC_TALSALIA_ExternalAlarmDigitalInput
                Return "External alarm triggered"
            Case ErrorCode_List.EC_TALSALIA_MainISROverload
                Return "CPU over load"
            Case ErrorCode_List.EC_TALSALIA_CurrentSensorU
                Return "Current sensor fault"
            Case ErrorCode_List.EC_TALSALIA_CurrentSensorV
                Return "Current sensor fault"
            Case ErrorCode_List.EC_TALSALIA_HallSensorCodeInvalid
                Return "Invalid hall code"
            Case ErrorCode_List.EC_TALSALIA_MotorCtrlFSMInvalid
                Return "Control finite state is invalid"
            Case ErrorCode_List.EC_TALSALIA_MotorCtrlOpModeInvalid
                Return "Mode of operation is invalid"
            Case ErrorCode_List.EC_TALSALIA_CommutationRequired
                Return "Activate motor without phase find"
            ' This branch is left empty on purpose. Control goes on to the Return "" after End
            ' Select.
            Case Else

        End Select

        Return ""
    End Function

    ''' <summary>
    ''' Pairs with GetErrorDescription, but the two sets differ. MainsFrequencyTooGreat,
    ''' MainsFrequencyTooSmall, OutputVoltageExt5V and ExcessTemperatureMotor have a description but
    ''' no action. ROM_EPROM, MainISROverload and MotorCtrlFSMInvalid are listed here yet still
    ''' return "".
    ''' </summary>
    Function GetErrorAction(ByVal idx As ErrorCode_List) As String
        Select Case idx
            Case ErrorCode_List.EC_402_ContinuousOverCurrent_DeviceInternal
                Return "Check current loop gain"
            Case ErrorCode_List.EC_402_ContinuousOverCurrent_MotorSide
                Return "Check current loop gain"
            Case ErrorCode_List.EC_402_DCLinkOverVoltage
                Return "Consider adding regenerate braking resistor"
            Case ErrorCode_List.EC_402_DCLinkUnderVoltage
                Return "Check high voltage supply"
            Case ErrorCode_List.EC_402_ExcessTemperatureDrive
                Return "Improve environment cooling"
            Case ErrorCode_List.EC_402_ROM_EPROM
                ' An explicit empty action, which cannot be told apart from an unlisted code.
                Return ""
            Case ErrorCode_List.EC_402_EEPROM
                Return "Reload driver setting from file"
            Case ErrorCode_List.EC_301_InternalSoftwareGeneric
                Return "Check and update firmware"
            Case ErrorCode_List.EC_TALSALIA_VMProgrammeCrash
                Return "Check and update GUI software"
            Case ErrorCode_List.EC_TALSALIA_VMCodeInvalid
                Return "Update firmware and GUI software"
            Case ErrorCode_List.EC_402_MotorBlocked
                Return "Check guide sliding or motor stuck setting"
            Case ErrorCode_List.EC_402_MotorErrorOrCommutationMalfunc
                Return "Check setting or motor wiring"
            Case ErrorCode_List.EC_402_FeedbackSensorFault
                Return "Check encoder wiring"
            Case ErrorCode_List.EC_402_PositionSensor1
                Return "Check encoder wiring"
            Case ErrorCode_List.EC_TALSALIA_OverVelocityAbsolute
                Return "Check motor opereration or velocity protection setting"
            Case ErrorCode_List.EC_402_FollowingError
                Return "Check motor operation or following window/timeout setting"
            Case ErrorCode_List.EC_TALSALIA_PositionLimitMinimum
                Return "Check motor operation or position protection setting"
            Case ErrorCode_List.EC_TALSALIA_PositionLimitMaximum
                Return "Check motor operation or position protection setting"
            Case ErrorCode_List.EC_TALSALIA_ExternalAlarmDigitalInput
                Return "Check controller operation"
            Case ErrorCode_List.EC_TALSALIA_MainISROverload
                Return ""
            Case ErrorCode_List.EC_TALSALIA_CurrentSensorU
                Return "Reboot driver"
            Case ErrorCode_List.EC_TALSALIA_CurrentSensorV
                Return "Reboot driver"
            Case ErrorCode_List.EC_TALSALIA_HallSensorCodeInvalid
                Return "Check hall sensor"
            Case ErrorCode_List.EC_TALSALIA_MotorCtrlFSMInvalid
                Return ""
            Case ErrorCode_List.EC_TALSALIA_MotorCtrlOpModeInvalid
                Return "Check and update firmware"
            Case ErrorCode_List.EC_TALSALIA_CommutationRequired
                Return "Check phase setting and redo phasing"
            Case Else

        End Select
        ' Reached from Case Else, so any unlisted or undefined code gets "".
        Return ""
    End Function

    ''' <summary>
    ''' Reads the stored start time. Until initDate has finished its two awaits after a connection,
    ''' this returns the default Date.
    ''' </summary>
    ReadOnly Property DriverStartTime As DateTime
        Get
            Return startDate
        End Get

    End Property

    ''' <summary>
    ''' Writes 128 (&amp;H80, only bit 7 set) and then 0 to the control word. The drive therefore
    ''' sees bit 7 go on and then off, and both writes go out in that order on every call. Calling
    ''' this before the agent is created would throw, but any access to the module runs Sub New
    ''' first.
    ''' </summary>
    Sub ClearFault()

        agent.Write(ODList.CTW, 128, False)
        agent.Write(ODList.CTW, 0, False)

    End Sub

    ''' <summary>
    ''' The module constructor runs on first access to any member. The timer starts enabled with
    ''' nothing handling Elapsed; the first connection stops it before attaching the handler.
    ''' </summary>
    Sub New()
        readTimer = New System.Timers.Timer With {.Enabled = True, .Interval = 500}
        agent = RS232Agent.Instance
    End Sub

    ''' <summary>
    ''' A true flag means connected. Each true adds one subscription to each of the three sources,
    ''' and the matching false removes one, so connects and disconnects must alternate to keep a
    ''' single handler per event.
    ''' </summary>
    Private Sub agent_StatusChanged(flag As Boolean, manualClose As Boolean) Handles agent.StatusChanged
        If flag Then
            ' Started without waiting. The handlers below are attached while the two time reads
            ' are still pending.
            initDate()
            ' Stopped so that polling starts only when a heartbeat reports the fault bit, not
            ' right after connecting.
            readTimer.Stop()
            AddHandler readTimer.Elapsed, AddressOf readTimer_Elapsed
            AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
            AddHandler agent.NewData, AddressOf agent_NewData
        Else
            RemoveHandler agent.NewData, AddressOf agent_NewData
            RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
            RemoveHandler readTimer.Elapsed, AddressOf readTimer_Elapsed
        End If
    End Sub

    ''' <summary>
    ''' Handles the replies that readTimer_Elapsed asks for. Only ErrorState is of interest here;
    ''' every other index is ignored.
    ''' </summary>
    Private Sub agent_NewData(idx As ComLib.ODList, val As Object)


        Select Case idx
            Case ODList.ErrorState
                ' val arrives as Object, so this comparison and the conversion in RaiseEvent are
                ' late-bound. A zero reply is not raised here; the cleared state is reported by
                ' HeartBeatHandler instead.
                If val <> ErrorCode_List.EC_301_NoError Then
                    RaiseEvent NewError(val)
                End If
        End Select


    End Sub

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, so this read is issued off the
    ''' UI thread every 500 ms while the fault bit is set.
    ''' </summary>
    Private Sub readTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs)

        agent.Read(ODList.ErrorState)
    End Sub

    ''' <summary>
    ''' The fault bit drives the timer. Starting an already running timer has no extra effect, so
    ''' repeated faulty heartbeats keep a single 500 ms cycle going.
    ''' </summary>
    Private Sub HeartBeatHandler(data As ModuleHeartBeat.HbData)

        If GetBit(data.STW, 3) Then
            ' With the user setting on, each faulty heartbeat writes 0 to pwm_control_disable if
            ' bit 17 is set and to VM1_FSM if bit 8 is set. These writes repeat on every heartbeat
            ' for as long as those bits stay set.
            If My.Settings.chkFaultTurnMotorOff Then
                If GetBit(data.STW, 17) Then agent.Write(ODList.pwm_control_disable, 0, False)
                If GetBit(data.STW, 8) Then agent.Write(ODList.VM1_FSM, 0, False)
            End If
            readTimer.Start()
        Else
            ' Enabled is true only while polling, so NoError is raised once, on the first healthy
            ' heartbeat after a fault, and not on every heartbeat.
            If readTimer.Enabled Then RaiseEvent NewError(ErrorCode_List.EC_301_NoError)
            readTimer.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Async Sub, so callers cannot await it; startDate is filled in whenever the two reads
    ''' complete. SystemTime1 holds the low 32 bits and SystemTime2 the high 32 bits of the drive's
    ''' elapsed milliseconds.
    ''' </summary>
    Private Async Sub initDate()
        Dim lowPart As UInt32 = CUInt(Await ModuleDataReader.GetValueAsync(ODList.SystemTime1))
        Dim highPart As UInt32 = CUInt(Await ModuleDataReader.GetValueAsync(ODList.SystemTime2))
        ' Multiplying by 2^32 shifts the high word up before the low word is added. For example,
        ' high 1 and low 500 give 4294967796 ms, while high 0 and low 3600000 give one hour.
        Dim elapsedMs As ULong = highPart * 4294967296L + lowPart
        ' Subtracts the elapsed time from the PC's current local time. An elapsed count of 3600000
        ' ms, for example, puts the start one hour before the moment both reads completed.
        startDate = Now.AddMilliseconds(-CDec(elapsedMs))
    End Sub


End Module
