''' <summary>
''' Keeps the text shown for logger states and trigger types, plus the channel-source count taken
''' from ModuleHeartBeat.ChShowList; the position of each string in FSM_Table and Trig_Table lines
''' up with the numeric value of the matching LOG_FSM or Trig_Type member.
''' </summary>
Module ModuleScopeLogH
#Region "Dim"
    Private Src_number = [Enum].GetValues(GetType(ModuleHeartBeat.ChShowList)).Length
    Public Show_Table As String()
    Public FSM_Table As String() = {"OFF", "Initial", "Waiting Trigger", "Recording", "Receiving Data"}
    Public Trig_Table As String() = {"NoTrigger", "RisingEdge", "FallingEdge", "LowerThan", "GreaterThan", "InsideRange", "OutsideRange"}

#End Region
#Region "Enumerator"
    Public Enum LOG_FSM
        LogOff = 0
        LogInit = 1
        LogArmed = 2
        LogRecording = 3
        LogComplete = 4
    End Enum
    Public Enum Trig_Type
        NoTrigger = 0
        RisingEdge = 1
        FallingEdge = 2
        LowerThan = 3
        GreaterThan = 4
        InsideRange = 5
        OutsideRange = 6
    End Enum

#End Region
End Module
