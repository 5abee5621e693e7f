' Accepts or rejects a text key made of a command name, one space and a number, by matching it
' against a fixed list of allowed name-and-number pairs and returning True only on a match.
Imports System.IO.Ports

Partial Public Class Script
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both the name and the number must match one listed entry; for example "PositionMove 6"
    ''' returns True, while "PositionMove 5" or "PositionMove  6" with two spaces returns False.
    ''' </summary>
    Private Function Chk_FunctionName(CmpStr As String) As Boolean
        ' Every branch below returns explicitly, so this preset value is never what the caller
        ' receives.
        Chk_FunctionName = False
        Select Case CmpStr
            Case "SetPositionTrackingParam 4" : Return True
            Case "SetVelocityTrackingParam 2" : Return True
            Case "SetPositionLoopGain 1" : Return True
            Case "SetVelocityLoopGain 4" : Return True
            Case "SetCurrentLoopGain 2" : Return True
            Case "PositionMove 6" : Return True
            Case "VelocityMove 4" : Return True
            Case "DirectVelocity 1" : Return True
            Case "CurrentMove 2" : Return True
            Case "WaitMoveDone 3" : Return True
            Case "WaitPosition 5" : Return True
            Case "WaitDelayTime 1" : Return True
            Case "SetPositionLimit 2" : Return True
            Case "SetVelocityLimit 1" : Return True
            Case "SetCurrentLimit 3" : Return True
            Case "MotorOn 1" : Return True
            Case "Home 8" : Return True
            Case "DirectPosition 1" : Return True
            Case "MotorOff 1" : Return True
            Case "DirectTorque 1" : Return True
            Case "DirectVoltage 2" : Return True
            Case "Script_Exit 1" : Return True
            Case "Unconditional_Jump 4" : Return True
            Case "ForLoop_Jump 5" : Return True
            Case "Conditional_Jump_Int 6" : Return True
            Case "IfRegisterSet 7" : Return True
            Case "Label 2" : Return True
            Case "IntMath 6" : Return True
            Case "FloatMath 6" : Return True
            Case "Conditional_Jump_Float 6" : Return True
            Case "GetSetRegister 3" : Return True
            Case "End 1" : Return True
            Case "DIn_Jump 4" : Return True
            ' Any string not listed, including an empty one, ends here and is rejected.
            Case Else
                Return False
        End Select
    End Function
End Class
