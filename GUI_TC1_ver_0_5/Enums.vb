''' <summary>
''' What ModuleHeartBeat writes to HbControl: Stop before it changes the channels or the period,
''' Start after.
''' </summary>
Public Enum HbCtrlList
    [Stop] = 0
    Start = 1
End Enum

''' <summary>
''' Masks of the heartbeat status word, named by bit number (see HB_STW for what each bit means):
''' bit 10 target reached, bit 17 motor on.
''' </summary>
Public Enum STW_Bit As UInteger
    Bit10 = 1UI << 10
    Bit17 = 1UI << 17
End Enum

''' <summary>
''' Masks of the velocity loop's control bits (CtrlLoop.CtrlBits): bits 0 and 1 switch gain
''' scheduling, and TuneVelocity always sets or clears them together.
''' </summary>
Public Enum ControlBits As UShort
    GAIN_SCHEDULING_UPPER = &H1
    GAIN_SCHEDULING_LOWER = &H2
End Enum

''' <summary>
''' Revisions.ControlLoop 1 scales current commands by the peak current; later revisions by the
''' continuous current.
''' </summary>
Public Enum LoopType
    Current = 1
End Enum

''' <summary>
''' The encoder codes in ModuleReadOnlyData.SupportEncoder_LUT, 0 to 6 in the order ModuleFileIO
''' lists them.
''' </summary>
Public Enum MediaType As UShort
    Linear = 0
    BiSS_Rotary = 1
    Hall_Venus = 2
    Mercury_Incremental = 3
    Mercury_Absolute = 4
    Thales_Linear = 5
    Thales_Rotary = 6
End Enum

''' <summary>
''' Bits of the script state word (fSMCode): bit 0 a script is playing, bit 4 it is paused.
''' </summary>
<Flags()> _
Public Enum FunctionsMode
    PlayFun = 1
    Pause = 16
End Enum

''' <summary>
''' Script counts the run, step and save commands sent since the last stop in sendMachineCode;
''' NULLClass is none.
''' </summary>
Public Enum MACHINECODE
    NULLClass = 0
End Enum

''' <summary>
''' What Script's firstClick says the finished send was for; Save to ROM sets 3, so the sent code
''' is then saved and the VM initialised.
''' </summary>
Public Enum FIRST_THREE_CLICKS
    SAVECLICK3 = 3
End Enum
