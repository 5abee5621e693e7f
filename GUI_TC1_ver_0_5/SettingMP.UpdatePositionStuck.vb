' Reads drive object-dictionary values and shows them in the position and velocity setting boxes.
' Each method starts all of its reads before awaiting any. Results are written through
' ControlText, with position and velocity values scaled by CntToUnit_P or CntToUnit_V and shown
' with three decimals. updatePosition also makes each command-limit box bounded by the other and
' can lock both boxes depending on the status word and motor type.
Imports ComLib

Partial Public Class SettingMP
    Inherits Form
    Implements IActivate

#Region "Update Method"

#Region "Update Position"

    Private Async Sub updatePosition()
        ' All reads start here and are only awaited further down, so they can be in flight at the
        ' same time.
        Dim mowSta As Task(Of Object) = GetValueAsync(ODList.OD_60F2_00)
        Dim maxLim As Task(Of Object) = GetValueAsync(ODList.OD_607D_02)
        Dim minLim As Task(Of Object) = GetValueAsync(ODList.OD_607D_01)

        Dim posFaultLim As Task(Of Object) = GetValueAsync(ODList.OD_329D_02)
        Dim negFaultLim As Task(Of Object) = GetValueAsync(ODList.OD_329D_01)

        Dim posWinLim As Task(Of Object) = GetValueAsync(ODList.OD_6067_00)
        Dim posWinTim As Task(Of Object) = GetValueAsync(ODList.OD_6068_00)
        Dim folErrWin As Task(Of Object) = GetValueAsync(ODList.OD_6065_00)
        Dim folErrWinTim As Task(Of Object) = GetValueAsync(ODList.OD_6066_00)

        ControlText(Me.txtPositionWindow, Await posWinLim)
        ControlText(Me.txtPositionWindowTimeout, Await posWinTim)
        ControlText(Me.txtFollowingErrorWindow, Await folErrWin)
        ControlText(Me.txtFollowingErrorWindowTimeout, Await folErrWinTim)

        ControlText(Me.lblOverPosFaultLimitUnit, UnitStr_P)
        ControlText(Me.lblUnderPosFaultLimitUnit, UnitStr_P)

        Dim status As UShort = Await mowSta

        ' Masks 64 and 128 test bits 6 and 7: a status of 192 sets both flags, and 64 sets only
        ' moveForward.
        Dim moveForward As Boolean = (status And 64) > 0
        Dim moveBackward As Boolean = (status And 128) > 0

        Dim limitF As Integer = 0
        Dim limitR As Integer = 0
        Dim overFaultLim As Double = 0
        Dim underFaultLim As Double = 0

        limitF = Await maxLim
        limitR = Await minLim
        overFaultLim = Await posFaultLim
        underFaultLim = Await negFaultLim

        ControlText(Me.txtCommandForwardLimit, limitF)
        ControlText(Me.txtCommandBackwardLimit, limitR)

        ' Each box gets the other box's current limit as its bound, so forward stays at or above
        ' backward.
        TextBoxLimiter(Me.txtCommandForwardLimit, True, False, limitR, Integer.MaxValue)
        TextBoxLimiter(Me.txtCommandBackwardLimit, True, False, Integer.MinValue, limitF)

        ControlText(Me.txtOverPosFaultLimit, (overFaultLim * CntToUnit_P).ToString("F3"))
        ControlText(Me.txtUnderPosFaultLimit, (underFaultLim * CntToUnit_P).ToString("F3"))

        ' When both bits are set but the motor is neither linear nor rotary, the boxes keep their
        ' current enabled state.
        If moveForward And moveBackward Then
            If MotTyp = MotorType.Linear Or MotTyp = MotorType.Rotary Then
                ControlEnabled(Me.txtCommandForwardLimit, False)
                ControlEnabled(Me.txtCommandBackwardLimit, False)
            End If
        Else
            ControlEnabled(Me.txtCommandForwardLimit, True)
            ControlEnabled(Me.txtCommandBackwardLimit, True)
        End If
    End Sub

#End Region

#Region "Update Velocity"
    Private Async Sub updateMS()
        Dim current As Task(Of Object) = GetValueAsync(ODList.OD_3298_00)
        Dim period As Task(Of Object) = GetValueAsync(ODList.OD_329A_00)
        Dim velocity As Task(Of Object) = GetValueAsync(ODList.OD_3299_00)

        ' The current reading is multiplied by 100 before it is displayed.
        ControlText(Me.txtCurrent, (Await current) * 100)
        ControlText(Me.txtPeriod, Await period)

        ControlText(Me.lblVelocityUnit, UnitStr_V)

        Dim velocityInCountPerSecond As UInteger = 0
        velocityInCountPerSecond = Await velocity

        ' For example, 2000 counts per second with a CntToUnit_V of 0.001 is displayed as "2.000".
        ControlText(Me.txtVelocity, (velocityInCountPerSecond * CntToUnit_V).ToString("F3"))
    End Sub
#End Region

#End Region

End Class
