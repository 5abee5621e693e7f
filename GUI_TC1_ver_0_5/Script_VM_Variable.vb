''' <summary>
''' This class holds the fixed table of controller variables that a script can refer to by name.
''' Each entry pairs a type and an access right with the assembler line that binds the name to an
''' offset from Table.
''' </summary>
Public Class Script_VM_Variable
    ''' <summary>
    ''' Variable is a Structure, so it is a value type. Reading VariableArray(i) into a local
    ''' variable gives a copy, and changing that copy leaves the table unchanged. Assigning through
    ''' VariableArray(i).Field changes the table entry itself.
    ''' </summary>
    Structure Variable
        ''' <summary>
        ''' This holds one assembler line: the symbol name and its offset, with backslash-t before
        ''' it and backslash-n after it as literal text. The offset in it must equal 2*(index+1) for
        ''' the entry's position in VariableArray.
        ''' </summary>
        Dim Macro As String
        ''' <summary>
        ''' For reserved slots this is NULL. For usable variables it is INT, FLOAT or LONGLONG.
        ''' </summary>
        Dim Type As VType
        ''' <summary>
        ''' This is Read for every reserved slot and ReadWrite or Read for named ones. No entry in
        ''' the table uses Write.
        ''' </summary>
        Dim RW As RWAuthority
        ''' <summary>
        ''' The arguments come in the order Type, RW, Macro, while the fields are declared in the
        ''' order Macro, Type, RW. Every entry in VariableArray uses this argument order, so keep it
        ''' if the signature changes.
        ''' </summary>
        Sub New(ByVal _Type As VType, ByVal _RW As RWAuthority, ByVal _Macro As String)
            ' The assignments only copy the arguments. No validation or normalisation happens
            ' here, so each table entry keeps exactly the text and values written in
            ' VariableArray.
            Macro = _Macro
            ' Type gets the first argument, so for index 0 (ClockMiliSecond) it stores
            ' VType.LONGLONG, which is 3. Without this assignment Type would keep its zero
            ' default. Every one of the 768 entries, named ones included, would then read as
            ' VType.NULL. Macro is not checked against Type, so a wrong pairing in the table is
            ' kept as written.
            Type = _Type
            ' RW gets the second argument, so index 3 (ControlWord) stores ReadWrite (1) and index
            ' 2 (Statusword) stores Read (0). The three assignments do not depend on each other,
            ' so their order does not matter. Without this one, every entry would keep the zero
            ' default, Read. That would include all the ReadWrite limits, gains, setpoints and DIO
            ' entries.
            RW = _RW
        End Sub
    End Structure
    ''' <summary>
    ''' The values are set explicitly, so the numbers stay fixed if members are reordered. Keep them
    ''' unchanged if a VType is ever stored or compared as an integer.
    ''' </summary>
    Enum VType
        ''' <summary>
        ''' NULL is zero, the default for any VType field, so an unset Variable reads as a reserved
        ''' slot. All reserved NULL1 to NULL556 entries use this value.
        ''' </summary>
        NULL = 0
        ''' <summary>
        ''' INT entries make up most of the status, control, limit, timer and counter slots.
        ''' </summary>
        INT = 1
        ''' <summary>
        ''' FLOAT entries hold the gains, current, voltage and filter values, plus the ADC "Result"
        ''' slots. The matching "CntRaw" slots next to the Results are INT.
        ''' </summary>
        FLOAT = 2
        ''' <summary>
        ''' LONGLONG is used only for ClockMiliSecond, SetptsPosRefAux, SetptsVelRefAux,
        ''' BoxCarPosSum and BoxCarVelSum, and all of them are Read. Each still takes a single
        ''' 2-unit step in the offset sequence.
        ''' </summary>
        LONGLONG = 3
    End Enum
    ''' <summary>
    ''' The values are set explicitly. Read is zero, so it is the default for any RWAuthority field
    ''' that was never assigned.
    ''' </summary>
    Enum RWAuthority
        ''' <summary>
        ''' Reserved slots and the runtime and status values use Read.
        ''' </summary>
        Read = 0
        ''' <summary>
        ''' ReadWrite is used for limits, gains, homing settings, setpoints and DIO data, among
        ''' others.
        ''' </summary>
        ReadWrite = 1
        ''' <summary>
        ''' Write is declared, but no entry in VariableArray uses it.
        ''' </summary>
        Write = 2
    End Enum
    ''' <summary>
    ''' Each entry's position fixes its offset: entry i carries "Table+ " followed by 2*(i+1). For
    ''' example, index 0 (ClockMiliSecond) is at offset 2, index 3 (ControlWord) at offset 8, index
    ''' 18 (NULL1) at offset 38, and the last entry, index 767 (VMAbort), at offset 1536. The array
    ''' therefore always holds exactly 768 entries.
    ''' </summary>
    Public VariableArray() As Variable = {New Variable(VType.LONGLONG, RWAuthority.Read, "\t.asg Table+ 2,ClockMiliSecond\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 4,MachineState\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 6,Statusword\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 8,ControlWord\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 10,PrevControlWord\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 12,ModeOfOperationDisplay\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 14,ErrorState\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 16,FlagForceMotorOn\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 18,WaveMux\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 20,ModeOfOperation\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 22,OptionCodeAbortConnection\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 24,OptionCodeQuickStop\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 26,OptionCodeShutdown\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 28,OptionCodeDisable\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 30,OptionCodeHalt\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 32,OptionCodeFault\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 34,MotionProfilType\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 36,IntPosSubModeSelect\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 38,NULL1\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 40,NULL2\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 42,NULL3\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 44,NULL4\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 46,NULL5\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 48,NULL6\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 50,NULL7\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 52,NULL8\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 54,NULL9\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 56,NULL10\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 58,NULL11\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 60,NULL12\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 62,NULL13\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 64,NULL14\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 66,NULL15\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 68,NULL16\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 70,NULL17\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 72,NULL18\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 74,NULL19\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 76,NULL20\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 78,NULL21\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 80,NULL22\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 82,NULL23\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 84,NULL24\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 86,NULL25\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 88,NULL26\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 90,NULL27\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 92,NULL28\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 94,NULL29\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 96,NULL30\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 98,NULL31\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 100,NULL32\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 102,NULL33\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 104,NULL34\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 106,NULL35\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 108,NULL36\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 110,NULL37\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 112,NULL38\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 114,NULL39\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 116,NULL40\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 118,NULL41\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 120,NULL42\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 122,NULL43\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 124,NULL44\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 126,NULL45\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 128,NULL46\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 130,ApplicationMaxAcceleration\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 132,AccelerationWhenHoming\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 134,ProfileMaxAcceleration\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 136,MaxDeceleration\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 138,ProfileMaxDeceleration\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 140,QuickStopDec\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 142,ApplicationCurrent\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 144,CurrentFollowingErrorTime\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 146,CurrentFollowingErrorWindow\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 148,CurrentPeakTime\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 150,CurrentPeak\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 152,CurrentProfileSlop\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 154,PositionOptionCode\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 156,PositionFollowingErrorTime\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 158,PositionFollowingErrorWindow\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 160,PositionForwardLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 162,PositionBackwardLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 164,PositionForwardSoftComdLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 166,PositionBackwardSoftComdLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 168,PositionReachedPrd\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 170,PositionReachedWindow\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 172,MaxVelocity\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 174,ProfileMaxVelocity\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 176,VelocityReachedPrd\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 178,VelocityReachedWindow\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 180,VelocityZeroThresholdTime\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 182,VelocityZeroThresholdWindow\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 184,EndProfileVelocity\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 186,MethodInHoming\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 188,HomingOffset\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 190,HomingVelocityDuringIndex\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 192,HomingVelocityDuringSwitch\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 194,HardStopCurLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 196,HardStopThsTime\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 198,BoxcarMovBaseCnt\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 200,LPFilter\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 202,TimerAccForCurErrPrd\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 204,CachedCurContSq\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 206,DriverContCurrentExIntegral\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 208,MotorContCurrentExIntegral\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 210,DriverContCurrentLimit\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 212,MotorContCurrentLimitUse\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 214,CachedCurPeakSq\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 216,CachedI2TIntegralLimit\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 218,TimerAccForPosErrPrd\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 220,TimerAccForPosRchPrd\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 222,TimerAccForVelRchPrd\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 224,TimerAccForVelThs\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 226,DifferenceBetweenTrueHome\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 228,HomingCFGBits\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 230,HomingStateMachine\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 232,HomingErrorCode\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 234,HomeingStatusBits\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 236,Hardstoptimercounter\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 238,MtrstuckTimer\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 240,NULL47\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 242,NULL48\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 244,NULL49\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 246,NULL50\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 248,NULL51\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 250,NULL52\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 252,NULL53\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 254,NULL54\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 256,NULL55\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 258,NULL56\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 260,NULL57\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 262,NULL58\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 264,NULL59\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 266,NULL60\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 268,NULL61\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 270,NULL62\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 272,NULL63\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 274,NULL64\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 276,NULL65\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 278,NULL66\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 280,NULL67\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 282,NULL68\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 284,NULL69\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 286,NULL70\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 288,NULL71\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 290,NULL72\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 292,NULL73\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 294,NULL74\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 296,NULL75\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 298,NULL76\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 300,NULL77\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 302,NULL78\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 304,NULL79\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 306,NULL80\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 308,NULL81\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 310,NULL82\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 312,NULL83\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 314,NULL84\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 316,NULL85\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 318,NULL86\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 320,NULL87\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 322,NULL88\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 324,NULL89\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 326,NULL90\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 328,NULL91\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 330,NULL92\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 332,NULL93\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 334,NULL94\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 336,NULL95\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 338,NULL96\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 340,NULL97\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 342,NULL98\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 344,NULL99\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 346,NULL100\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 348,NULL101\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 350,NULL102\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 352,NULL103\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 354,NULL104\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 356,NULL105\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 358,NULL106\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 360,NULL107\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 362,NULL108\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 364,NULL109\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 366,NULL110\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 368,NULL111\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 370,NULL112\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 372,NULL113\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 374,NULL114\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 376,NULL115\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 378,NULL116\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 380,NULL117\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 382,NULL118\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 384,NULL119\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 386,CtrlBits\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 388,IqOffset\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 390,PositionKp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 392,PositionKi\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 394,VelocityKp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 396,VelocityKi\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 398,PLoopKpToCurrent\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 400,PLoopKiToCurrent\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 402,PLoopKdToCurrent\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 404,ProfilVelFFVLoop\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 406,VelocityFeedForwardGain\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 408,AccelerationFeedForwardGain\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 410,CurKp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 412,CurKi\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 414,CurKpRFF\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 416,BEMFFedforward\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 418,CurGSFactor\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 420,VelToCurFilterStageUse\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 422,MSpecEncRes\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 424,MSpecLoadMass\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 426,MSpecResist\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 428,MSpecInduc\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 430,MSpecKBEMF\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 432,PositionLoopCount\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 434,ActualPosKp\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 436,ActualPosKi\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 438,ActualVelKp\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 440,ActualVelKi\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 442,PosPICtrlIntegral\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 444,PControlIntegralCurr\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 446,PControlCurrOutput\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 448,PositionCommand\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 450,PositionError\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 452,PositionFeedback\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 454,VelocityDemandPController\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 456,VelocityLoopCount\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 458,VelRef\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 460,VelocityDemand\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 462,VelocityDemandPre\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 464,VelocityError\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 466,VelocityDemandFeedForward\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 468,VelocityFeedback\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 470,VelocityFeedbackPre\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 472,IqDemandOfVelocityPIController\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 474,VelocityLimit\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 476,VelocityPIControllerIntegral\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 478,VeldVdTs\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 480,AccFdb\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 482,AccErr\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 484,CurIdRef\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 486,CurrentIdError\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 488,CurrentIdIntegralError\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 490,CurIqRef\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 492,CurrentIqError\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 494,CurrentIqIntegralError\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 496,CurrentLimit\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 498,CurVdOut\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 500,CurVqOut\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 502,CurMagFdb\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 504,CurMagFef\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 506,MaxVoltageDemandIntoController\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 508,ThetaElectric\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 510,DaxisSVPWMIdealDuty\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 512,QaxisSVPWMIdealDuty\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 514,qAxisCurrentCommend\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 516,dAxisCurrentCommend\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 518,VdDmd\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 520,VqDmd\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 522,DaxisSVPWMIdealDuty\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 524,QaxisSVPWMIdealDuty\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 526,qAxisCurrentFeedback\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 528,dAxisCurrentFeedback\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 530,DetectedDCBusVoltage\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 532,ClarkTransformAlphaAxisCurrent\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 534,ClarkTransformBetaAxisCurre\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 536,PowerStageOn\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 538,LoopLevel\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 540,CoggingCmpForce\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 542,NULL120\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 544,NULL121\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 546,NULL122\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 548,NULL123\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 550,NULL124\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 552,NULL125\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 554,NULL126\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 556,NULL127\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 558,NULL128\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 560,NULL129\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 562,NULL130\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 564,NULL131\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 566,NULL132\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 568,NULL133\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 570,NULL134\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 572,NULL135\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 574,NULL136\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 576,NULL137\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 578,NULL138\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 580,NULL139\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 582,NULL140\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 584,NULL141\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 586,NULL142\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 588,NULL143\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 590,NULL144\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 592,NULL145\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 594,NULL146\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 596,NULL147\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 598,NULL148\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 600,NULL149\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 602,NULL150\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 604,NULL151\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 606,NULL152\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 608,NULL153\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 610,NULL154\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 612,NULL155\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 614,NULL156\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 616,NULL157\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 618,NULL158\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 620,NULL159\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 622,NULL160\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 624,NULL161\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 626,NULL162\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 628,NULL163\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 630,NULL164\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 632,NULL165\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 634,NULL166\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 636,NULL167\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 638,NULL168\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 640,NULL169\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 642,SetptsIdRefSoft\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 644,SetptsIdTgt\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 646,SetptsChangeImmediatly\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 648,SetptsIqRefAux\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 650,SetptsIqRefSoft\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 652,SetptsIqTgt\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 654,SetptsVdRef\n"), _
New Variable(VType.LONGLONG, RWAuthority.Read, "\t.asg Table+ 656,SetptsPosRefAux\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 658,SetptsPosRefSoft\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 660,SetptsPosTgt\n"), _
New Variable(VType.LONGLONG, RWAuthority.Read, "\t.asg Table+ 662,SetptsVelRefAux\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 664,SetptsVelRefSoft\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 666,SetptsVelTgt\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 668,SetptsVqRef\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 670,FIFOCnt\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 672,FIFOTail\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 674,NULL170\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 676,NULL171\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 678,NULL172\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 680,NULL173\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 682,NULL174\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 684,NULL175\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 686,NULL176\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 688,NULL177\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 690,NULL178\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 692,NULL179\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 694,NULL180\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 696,NULL181\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 698,NULL182\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 700,NULL183\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 702,NULL184\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 704,NULL185\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 706,NULL186\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 708,NULL187\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 710,NULL188\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 712,NULL189\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 714,NULL190\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 716,NULL191\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 718,NULL192\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 720,NULL193\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 722,NULL194\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 724,NULL195\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 726,NULL196\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 728,NULL197\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 730,NULL198\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 732,NULL199\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 734,NULL200\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 736,NULL201\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 738,NULL202\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 740,NULL203\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 742,NULL204\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 744,NULL205\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 746,NULL206\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 748,NULL207\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 750,NULL208\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 752,NULL209\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 754,NULL210\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 756,NULL211\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 758,NULL212\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 760,NULL213\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 762,NULL214\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 764,NULL215\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 766,NULL216\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 768,NULL217\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 770,TCurveAcc\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 772,TCurveDec\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 774,TCurvePTgt\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 776,TCurveVMax\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 778,BoxCarPosHead\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 780,BoxCarPosOut\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 782,BoxCarPosRingBuf\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 784,BoxCarPosSizeNow\n"), _
New Variable(VType.LONGLONG, RWAuthority.Read, "\t.asg Table+ 786,BoxCarPosSum\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 788,BoxCarPosTail\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 790,BoxCarVelHead\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 792,BoxCarVelOut\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 794,BoxCarVelRingBuf\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 796,BoxCarVelSizeNow\n"), _
New Variable(VType.LONGLONG, RWAuthority.Read, "\t.asg Table+ 798,BoxCarVelSum\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 800,BoxCarVelTail\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 802,NULL218\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 804,NULL219\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 806,NULL220\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 808,NULL221\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 810,NULL222\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 812,NULL223\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 814,NULL224\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 816,NULL225\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 818,NULL226\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 820,NULL227\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 822,NULL228\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 824,NULL229\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 826,NULL230\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 828,NULL231\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 830,NULL232\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 832,NULL233\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 834,NULL234\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 836,NULL235\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 838,NULL236\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 840,NULL237\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 842,NULL238\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 844,NULL239\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 846,NULL240\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 848,NULL241\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 850,NULL242\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 852,NULL243\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 854,NULL244\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 856,NULL245\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 858,NULL246\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 860,NULL247\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 862,NULL248\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 864,NULL249\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 866,NULL250\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 868,NULL251\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 870,NULL252\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 872,NULL253\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 874,NULL254\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 876,NULL255\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 878,NULL256\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 880,NULL257\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 882,NULL258\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 884,NULL259\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 886,NULL260\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 888,NULL261\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 890,NULL262\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 892,NULL263\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 894,NULL264\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 896,NULL265\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 898,CommutationCntPerCycle\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 900,CommutationInitCurrent\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 902,CommutationSetupTime\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 904,HallSource\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 906,CommutationCfgBits\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 908,CommutationInitMode\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 910,CommutHallEdgePos\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 912,CommutThetaOffset\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 914,CommutThetaSet\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 916,CommutZeroPos\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 918,CommutCFGBits\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 920,CommutStatusBits\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 922,NULL266\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 924,NULL267\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 926,NULL268\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 928,NULL269\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 930,NULL270\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 932,NULL271\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 934,NULL272\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 936,NULL273\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 938,NULL274\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 940,NULL275\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 942,NULL276\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 944,NULL277\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 946,NULL278\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 948,NULL279\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 950,NULL280\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 952,NULL281\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 954,NULL282\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 956,NULL283\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 958,NULL284\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 960,NULL285\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 962,NULL286\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 964,NULL287\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 966,NULL288\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 968,NULL289\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 970,NULL290\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 972,NULL291\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 974,NULL292\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 976,NULL293\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 978,NULL294\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 980,NULL295\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 982,NULL296\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 984,NULL297\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 986,NULL298\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 988,NULL299\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 990,NULL300\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 992,NULL301\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 994,NULL302\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 996,NULL303\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 998,NULL304\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1000,NULL305\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1002,NULL306\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1004,NULL307\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1006,NULL308\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1008,NULL309\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1010,NULL310\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1012,NULL311\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1014,NULL312\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1016,NULL313\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1018,NULL314\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1020,NULL315\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1022,NULL316\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1024,NULL317\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1026,STWVEnable\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1028,DIStateAll\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1030,DOStateAll\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1032,DOSOutRef\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1034,DioDataDIn\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1036,DioDataDOut\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1038,DIODataOutRef\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1040,NULL318\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1042,NULL319\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1044,NULL320\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1046,NULL321\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1048,NULL322\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1050,NULL323\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1052,NULL324\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1054,NULL325\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1056,NULL326\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1058,NULL327\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1060,NULL328\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1062,NULL329\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1064,NULL330\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1066,NULL331\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1068,NULL332\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1070,NULL333\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1072,NULL334\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1074,NULL335\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1076,NULL336\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1078,NULL337\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1080,NULL338\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1082,NULL339\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1084,NULL340\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1086,NULL341\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1088,NULL342\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 1090,ADCV5Result\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1092,ADCV5CntRaw\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 1094,ADCV10_0Result\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1096,ADCV10_0CntRaw\n"), _
New Variable(VType.FLOAT, RWAuthority.Read, "\t.asg Table+ 1098,ADCV10_1Result\n"), _
New Variable(VType.INT, RWAuthority.Read, "\t.asg Table+ 1100,ADCV10_1CntRaw\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1102,NULL349\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1104,NULL350\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1106,NULL351\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1108,NULL352\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1110,NULL353\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1112,NULL354\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1114,NULL355\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1116,NULL356\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1118,NULL357\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1120,NULL358\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1122,NULL359\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1124,NULL360\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1126,NULL361\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1128,NULL362\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1130,NULL363\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1132,NULL364\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1134,NULL365\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1136,NULL366\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1138,NULL367\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1140,NULL368\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1142,NULL369\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1144,NULL370\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1146,NULL371\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1148,NULL372\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1150,NULL373\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1152,NULL374\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1154,AdvFltPosToCur0Damp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1156,AdvFltPosToCur0Freq\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1158,AdvFltPosToCur0Type\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1160,AdvFltPosToCur1Damp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1162,AdvFltPosToCur1Freq\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1164,AdvFltPosToCur1Type\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1166,AdvFltPosToCur2Damp\n"), _
New Variable(VType.FLOAT, RWAuthority.ReadWrite, "\t.asg Table+ 1168,AdvFltPosToCur2Freq\n"), _
New Variable(VType.INT, RWAuthority.ReadWrite, "\t.asg Table+ 1170,AdvFltPosToCur2Type\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1172,NULL375\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1174,NULL376\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1176,NULL377\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1178,NULL378\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1180,NULL379\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1182,NULL380\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1184,NULL381\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1186,NULL382\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1188,NULL383\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1190,NULL384\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1192,NULL385\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1194,NULL386\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1196,NULL387\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1198,NULL388\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1200,NULL389\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1202,NULL390\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1204,NULL391\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1206,NULL392\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1208,NULL393\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1210,NULL394\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1212,NULL395\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1214,NULL396\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1216,NULL397\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1218,NULL398\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1220,NULL399\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1222,NULL400\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1224,NULL401\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1226,NULL402\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1228,NULL403\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1230,NULL404\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1232,NULL405\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1234,NULL406\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1236,NULL407\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1238,NULL408\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1240,NULL409\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1242,NULL410\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1244,NULL411\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1246,NULL412\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1248,NULL413\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1250,NULL414\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1252,NULL415\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1254,NULL416\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1256,NULL417\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1258,NULL418\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1260,NULL419\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1262,NULL420\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1264,NULL421\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1266,NULL422\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1268,NULL423\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1270,NULL424\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1272,NULL425\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1274,NULL426\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1276,NULL427\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1278,NULL428\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1280,NULL429\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1282,NULL430\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1284,NULL431\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1286,NULL432\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1288,NULL433\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1290,NULL434\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1292,NULL435\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1294,NULL436\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1296,NULL437\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1298,NULL438\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1300,NULL439\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1302,NULL440\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1304,NULL441\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1306,NULL442\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1308,NULL443\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1310,NULL444\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1312,NULL445\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1314,NULL446\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1316,NULL447\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1318,NULL448\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1320,NULL449\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1322,NULL450\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1324,NULL451\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1326,NULL452\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1328,NULL453\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1330,NULL454\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1332,NULL455\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1334,NULL456\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1336,NULL457\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1338,NULL458\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1340,NULL459\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1342,NULL460\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1344,NULL461\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1346,NULL462\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1348,NULL463\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1350,NULL464\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1352,NULL465\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1354,NULL466\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1356,NULL467\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1358,NULL468\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1360,NULL469\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1362,NULL470\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1364,NULL471\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1366,NULL472\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1368,NULL473\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1370,NULL474\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1372,NULL475\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1374,NULL476\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1376,NULL477\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1378,NULL478\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1380,NULL479\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1382,NULL480\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1384,NULL481\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1386,NULL482\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1388,NULL483\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1390,NULL484\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1392,NULL485\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1394,NULL486\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1396,NULL487\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1398,NULL488\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1400,NULL489\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1402,NULL490\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1404,NULL491\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1406,NULL492\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1408,NULL493\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1410,NULL494\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1412,NULL495\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1414,NULL496\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1416,NULL497\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1418,NULL498\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1420,NULL499\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1422,NULL500\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1424,NULL501\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1426,NULL502\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1428,NULL503\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1430,NULL504\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1432,NULL505\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1434,NULL506\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1436,NULL507\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1438,NULL508\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1440,NULL509\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1442,NULL510\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1444,NULL511\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1446,NULL512\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1448,NULL513\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1450,NULL514\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1452,NULL515\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1454,NULL516\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1456,NULL517\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1458,NULL518\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1460,NULL519\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1462,NULL520\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1464,NULL521\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1466,NULL522\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1468,NULL523\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1470,NULL524\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1472,NULL525\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1474,NULL526\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1476,NULL527\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1478,NULL528\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1480,NULL529\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1482,NULL530\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1484,NULL531\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1486,NULL532\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1488,NULL533\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1490,NULL534\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1492,NULL535\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1494,NULL536\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1496,NULL537\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1498,NULL538\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1500,NULL539\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1502,NULL540\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1504,NULL541\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1506,NULL542\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1508,NULL543\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1510,NULL544\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1512,NULL545\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1514,NULL546\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1516,NULL547\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1518,NULL548\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1520,NULL549\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1522,NULL550\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1524,NULL551\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1526,NULL552\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1528,NULL553\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1530,NULL554\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1532,NULL555\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1534,NULL556\n"), _
New Variable(VType.NULL, RWAuthority.Read, "\t.asg Table+ 1536,VMAbort\n")}

End Class
