''' <summary>
''' Other names some pages use for object dictionary indexes. Each value is the ComLib.ODList
''' entry of the same object, so reads and writes go to the same place.
''' </summary>
Public Enum ControlODlist As UInteger
    ''' <summary>
    ''' Nonzero while position control runs; TrialRun reads the same state as EMS.
    ''' </summary>
    PositionControlDemand = ComLib.ODList.EMS
    ''' <summary>
    ''' 1 forces the motor on without waiting for the external enable (status word bit 17).
    ''' </summary>
    PositionControlEnable = ComLib.ODList.ForceON
End Enum

Public Class OD_Core
    Public Enum OD_INDEX As UInteger
        MAXIMUM_POSITION = ComLib.ODList.PosLim_Max
        MINIMUM_POSITION = ComLib.ODList.PosLim_Min
        MAXIMUM_ACCELERATION = ComLib.ODList.MaxAcceleration
        CURRENT_POSITION = ComLib.ODList.PosFdb
    End Enum
End Class

Public Class OD_TC1
    Public Enum OD_INDEX As UInteger
        POSITIVE_POSITION_SOFTWARE_LIMIT = ComLib.ODList.PosSoftLim_Max
        NEGATIVE_POSITION_SOFTWARE_LIMIT = ComLib.ODList.PosSoftLim_Min
        ''' <summary>
        ''' The positioning option code: with bits 6 and 7 both set the software limits do not
        ''' apply, as SettingMP also reads it.
        ''' </summary>
        ERROR_DICTIONARY = ComLib.ODList.Pos_OpCode
    End Enum
End Class

Public Enum TC1 As UInteger
    ''' <summary>
    ''' Writing 1 has the drive read the Nikon encoder's type into NKTI.
    ''' </summary>
    LRNIKTYPE = ComLib.ODList.Nikon_StatusReg
    ''' <summary>
    ''' The Nikon encoder type; 32768 (&amp;H8000) until it is known.
    ''' </summary>
    NKTI = ComLib.ODList.Nikon_Type
End Enum

Public Enum Standard As UInteger
    DV_ControlMode = ComLib.ODList.MotorMode
End Enum
