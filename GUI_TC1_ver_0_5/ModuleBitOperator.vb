''' <summary>
''' Bit helpers that test, set, mask and clear bits of a whole number passed as Object, so each And,
''' Or and shift is resolved at run time for whatever numeric type the caller supplies. The enums
''' below hold bit positions, not masks, within configuration, status and control words. They are in
''' the form GetBit and SetBit take as their index.
''' </summary>
Module ModuleBitOperator

    ''' <summary>
    ''' Masks with 1 &lt;&lt; n and tests for a nonzero result; for val = 5, n = 2 the test is 5 And
    ''' 4 = 4, so True.
    ''' </summary>
    Public Function GetBit(ByVal val As Object, ByVal n As Int32) As Boolean
        Return (val And (1 << n)) > 0
    End Function

    ''' <summary>
    ''' Clears bit i before optionally setting it, so the result does not depend on the bit's old
    ''' state; val = 6, i = 1, flag False gives 6 And Not 2 = 4, written back through ByRef.
    ''' </summary>
    Public Sub SetBit(ByRef val As Object, ByVal i As Int32, ByVal flag As Boolean)
        val = val And Not (1 << i)
        If flag Then val = val Or (1 << i)
    End Sub

    ''' <summary>
    ''' Keeps the n lowest bits, because (1 &lt;&lt; n) - 1 is a run of n ones; val = 182, n = 4
    ''' uses mask 15 and returns 6.
    ''' </summary>
    Public Function GetLowerBitsN(ByVal val As Object, ByVal n As Int32)
        Return val And (1 << n) - 1
    End Function

    ''' <summary>
    ''' Zeroes the n lowest bits, the complement of GetLowerBitsN; val = 182, n = 4 returns 176.
    ''' </summary>
    Public Function ClearLowerBitsN(ByVal val As Object, ByVal n As Int32)
        Return val And Not ((1 << n) - 1)
    End Function

    Public Enum Comm_CFgBits

        PhaseSwap = 1

        FrcZeroExtend = 2
        AutoInit = 3
        HallLUTValid = 4    ' Hall setup completion
        HallContChk = 5
        HallCommu = 6

    End Enum

    ' npe(16) commustatus(0x88c)
    Public Enum Comm_StsBits

        CommuEst = 0
        CommuExe = 1     ' 1 = commutation execution

    End Enum


    ' Encoder config bits
    Public Enum Encoder_CfgBits

        ABPhaseInvValueOne = 0
        IndexInv = 1
        SerialDirInv = 2
        SerialIncremental = 3
        DualLoop = 4

    End Enum

    Public Enum HB_STW
        ReadyToSwitchOn = 0   'off2
        SwitchedOn = 1
        OperationEnabled = 2
        Fault = 3
        VoltageEnabled = 4   'off3
        QuickStop = 5
        SwitchOnDisabled = 6
        Warning = 7
        VMActive = 8
        Remote = 9
        TargetReached = 10
        InternalLimitActive = 11
        OpModeSpcfc1 = 12
        OpModeSpcfc2 = 13
        Transition = 14
        MfcSpcfc3 = 15
        ExtEnable = 16
        MotorOn = 17
        CmmtnEst = 18
        HomeEst = 19
        ErrMapActive = 20
        AuxTgtActive = 21
        DCBusReady = 22
        MotorBreak = 23
        MotorAtReset = 24
    End Enum

    ''' <summary>
    ''' Homing-mode meanings of status bits; bits 12 and 13 here reuse the positions HB_STW names
    ''' OpModeSpcfc1 and OpModeSpcfc2.
    ''' </summary>
    Public Enum STW_HM
        TargetReached = 10
        HomingAttained = 12
        HomingError = 13
    End Enum

    ''' <summary>
    ''' AuxEncRstMode takes 0 and the members after HomeMove2Zero count on from 2, so AbsPosAsHome
    ''' is bit 13 and bit 1 has no name.
    ''' </summary>
    Public Enum CF_CtrlReg
        AuxEncRstMode
        HomeMove2Zero = 2
        HomeAtt2PrflPos
        FaultClearMO
        ExtEnFltRst
        VDCAsExtEnable
        FltRstAsExtEnEdge
        Vin1AsCurLim
        EmuEncTrackHome
        HomeErrIsFault
        HaltSetPPTgt
        LimSwtHaltAuxEnc
        AbsPosAsHome
    End Enum

    Public Enum CTW_HM
        HomeStart = 4
        Halt = 8
    End Enum

    Public Enum Lp_CtrlBits

        VelGSEnable = 0
        VelFFEnable = 2
        DTCDEnable = 4
        GnSwtSrcNotAbs = 6
        ''' <summary>
        ''' Follows GnSwtSrcNotAbs without a value, so it is bit 7.
        ''' </summary>
        PwrOffDynBreak
        OnlineCalSensor = 15

    End Enum

    Public Enum CTW_PT
        Halt = 8
    End Enum

    Public Enum CTW_PV
        Halt = 8
    End Enum

    ' Also PT -> 0x8d3    0x8cb & 0x8ed -->CTW_PP
    Public Enum CTW_PP
        NewSetpoint = 4
        ChangeImmediately = 5  ' How does motion profile generator respond to new
        IsRelative = 6
        Halt = 8
        ChangeOnSetPoint = 9  ' This for current command phase
    End Enum

End Module
