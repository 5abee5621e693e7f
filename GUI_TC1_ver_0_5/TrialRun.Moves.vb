' Handles the trial-run buttons of the form: flipping the sign of the command in the selected
' control mode, one-shot or back-and-forth position moves, shift moves, and the timers and
' checkboxes behind them. Before each position move, the handlers copy speed, acceleration and
' deceleration from the text boxes to the drive through agent.Write, scaled by the ModuleUnit
' factors, and only then call RunPos. Repeating moves share PPmovingType, movingTarget,
' targetA/targetB, timeCount and targetReach with timerPPmodeDwellTime, which issues each
' following move. NewData turns the EMS value into flag, which gates shift moves and switches
' which controls are enabled.
Imports ComLib

Partial Public Class TrialRun
    Inherits System.Windows.Forms.Form

#Region "Variables"



#End Region

#Region "TrialRun Control"
#Region "Speed, Current Control"

    Private Sub btnReverse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReverse.Click
        Dim btn As Button = DirectCast(sender, Button)
        btn.Enabled = False     '防止反复点击按键时某些动作反复发生而导致暂时性的未知错误，先禁止该按键继续工作。
        Try
        ' The selected index picks the text box that is negated in place, so pressing the button
        ' repeatedly alternates the sign, for example 5 to -5 to 5. Unary minus on the string
        ' converts it to a number, and the result is written back as text before it is re-read for
        ' the command.
        Select Case cbbControlMode.SelectedIndex
            Case 0 '"Position Control", "位置模式"   "0"
                txtDPTP.Text = -txtDPTP.Text
                ModuleMotorControl.RunPos(CInt(Fix(txtDPTP.Text * ModuleUnit.UnitToCnt_P)), False)
            Case 1 '"Speed Control", "速度模式"   "1"
                txtDVTV.Text = -txtDVTV.Text
                ModuleMotorControl.RunVel(CInt(Fix(txtDVTV.Text * ModuleUnit.UnitToCnt_V)))
            Case 2 '"Current Control", "电流模式"   "2"
                txtDCTC.Text = -txtDCTC.Text
                ' The second argument is curPeak on a current-loop drive and CurContF32 otherwise;
                ' case 5 makes the same choice.
                ModuleMotorControl.RunCur(Convert.ToSingle(txtDCTC.Text), IIf(Revisions.ControlLoop = LoopType.Current, curPeak, CurContF32))
            Case 3 '"Position+Speed Control", "位置+速度模式"   "3" ONLY for RS MINI
                txtPPTP.Text = -txtPPTP.Text
                ' Unlike case 0, the PP profile is pushed to the drive first, and RunPos gets True
                ' instead of False.
                agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
                agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
                agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)
                ModuleMotorControl.RunPos(CInt(Fix(txtPPTP.Text * ModuleUnit.UnitToCnt_P)), True)

            Case 4 '"Speed+Current Control", "速度+电流模式" ONLY for RS MINI
                txtPVTV.Text = -txtPVTV.Text
                ' The profile comes from the PV text boxes but goes to the same PPmode objects
                ' that case 3 uses.
                agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPVPV.Text * ModuleUnit.UnitToCnt_V), False)
                agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPVPA.Text * ModuleUnit.UnitToCnt_A), False)
                agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPVPD.Text * ModuleUnit.UnitToCnt_A), False)
                ModuleMotorControl.RunVel(CInt(Fix(txtPVTV.Text * ModuleUnit.UnitToCnt_V)))

            Case 5 '"Position+Current Control", "位置+电流模式"
                txtPCTC.Text = -txtPCTC.Text
                ' The speed limit is scaled by the loop type. For example, with txtPCCS=2 and
                ' curPeak=10 on a current loop it gives 2*1000/10*1000 = 200000; otherwise, with
                ' CurContF32=4, it gives 2/4*1000 = 500.
                agent.Write(ODList.PCmode_Speed_Speed, IIf(Revisions.ControlLoop = LoopType.Current, txtPCCS.Text * 1000 / curPeak * 1000, txtPCCS.Text / CurContF32 * 1000), False)
                ModuleMotorControl.RunCur(Convert.ToSingle(txtPCTC.Text), IIf(Revisions.ControlLoop = LoopType.Current, curPeak, CurContF32))
        End Select
        Finally
        btn.Enabled = True      '允许启用该按键
        End Try
    End Sub

    Private Sub btnZero_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnZero.Click
        ' Writes zero to the following-error command and clears both position target boxes.
        agent.Write(ODList.CmdFollowingError, 0, False)
        ModuleCrossThreads.ControlText(txtDPTP, "0")
        ModuleCrossThreads.ControlText(txtPPTP, "0")
    End Sub
#End Region

#Region "Position Control"
    Private Sub btnPP_ReltMoveBackward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPP_ReltMoveBackward.Click
        ' Returns without doing anything unless ModuleMotorControl reports that the motor is
        ' operational.
        If Not ModuleMotorControl.motorOperationFlag Then Exit Sub
        agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
        agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
        agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)
        ' The dwell timer is started even for a single move; with PPmovingType Null its tick
        ' issues no further move.
        timerEnable(timerPPmodeDwellTime, True)
        If chkPPRelativeRepetitive.Checked Then
            PPmovingType = PPmoveType.Relative
            Main.CurrentRunningMode = Main.MotorRunningMode.TrialRunRepeating
        Else
            PPmovingType = PPmoveType.Null
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
        ' lastPPmovingType records the kind of the last move whether or not it repeats.
        lastPPmovingType = PPmoveType.Relative
        CalCostingTime(txtPPTP.Text * UnitToCnt_P)
        ' Setting 1000000 puts the dwell timer into its settling window instead of counting dwell;
        ' see timerPPmodeDwellTime_Tick.
        timeCount = 1000000
        targetReach = targetReachType.Reached
        ' Backward is the distance times -1. The dwell timer negates movingTarget each cycle, so a
        ' repeating run goes back and forth between the two signs.
        movingTarget = txtPPTP.Text * UnitToCnt_P * (-1)
        ModuleMotorControl.RunPos(CInt(Fix(movingTarget)), True)
    End Sub

    Private Sub btnPP_ReltMoveForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPP_ReltMoveForward.Click
        If Not ModuleMotorControl.motorOperationFlag Then Exit Sub
        agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
        agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
        agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)
        timerEnable(timerPPmodeDwellTime, True)
        If chkPPRelativeRepetitive.Checked Then
            PPmovingType = PPmoveType.Relative
            Main.CurrentRunningMode = Main.MotorRunningMode.TrialRunRepeating
        Else
            PPmovingType = PPmoveType.Null
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
        lastPPmovingType = PPmoveType.Relative
        CalCostingTime(txtPPTP.Text * UnitToCnt_P)
        timeCount = 1000000
        targetReach = targetReachType.Reached
        ' Same as the backward move but with a positive target.
        movingTarget = txtPPTP.Text * UnitToCnt_P
        ModuleMotorControl.RunPos(CInt(Fix(movingTarget)), True)
    End Sub

    ''' <summary>
    ''' Only ends the repeat loop; nothing here commands the drive to stop a move already in
    ''' progress. PPmovingType is cleared first, so the CheckedChanged handlers fired by the
    ''' unchecking find no active type to cancel.
    ''' </summary>
    Private Sub btnPP_ReltMoveStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPPMoveStop.Click
        PPmovingType = PPmoveType.Null
        timerEnable(timerPPmodeDwellTime, False)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        ModuleCrossThreads.CheckBoxChecked(chkPPAbsoluteRepetitive, False)
        ModuleCrossThreads.CheckBoxChecked(chkPPRelativeRepetitive, False)
    End Sub

    Private Sub btnPP_AbsMoveToPosA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPP_AbsMoveToPosA.Click
        If Not ModuleMotorControl.motorOperationFlag Then Exit Sub
        agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
        agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
        agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)
        timerEnable(timerPPmodeDwellTime, True)
        ' In absolute mode movingTarget is not a position but a marker: 1 means the last move went
        ' to A, 2 means it went to B.
        movingTarget = 1
        If chkPPAbsoluteRepetitive.Checked Then
            PPmovingType = PPmoveType.Absolute
            Main.CurrentRunningMode = Main.MotorRunningMode.TrialRunRepeating
        Else
            PPmovingType = PPmoveType.Null
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
        lastPPmovingType = PPmoveType.Absolute
        ' The move length passed on is the distance between A and B, whichever end the move starts
        ' from.
        CalCostingTime(Math.Abs(txtPP_AbsPosA.Text - txtPP_AbsPosB.Text) * UnitToCnt_P)
        timeCount = 1000000
        targetReach = targetReachType.Reached
        ' Both ends are stored so the dwell timer can alternate between them without reading the
        ' text boxes again.
        targetA = Fix(txtPP_AbsPosA.Text * UnitToCnt_P)
        targetB = Fix(txtPP_AbsPosB.Text * UnitToCnt_P)
        ModuleMotorControl.RunPos(CInt(targetA), False)
    End Sub

    Private Sub btnPP_AbsMoveToPosB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPP_AbsMoveToPosB.Click
        If Not ModuleMotorControl.motorOperationFlag Then Exit Sub
        agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
        agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
        agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)
        timerEnable(timerPPmodeDwellTime, True)
        ' Mirror of the move to A: marker 2, and the first move goes to targetB.
        movingTarget = 2
        If chkPPAbsoluteRepetitive.Checked Then
            PPmovingType = PPmoveType.Absolute
            Main.CurrentRunningMode = Main.MotorRunningMode.TrialRunRepeating
        Else
            PPmovingType = PPmoveType.Null
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
        lastPPmovingType = PPmoveType.Absolute
        CalCostingTime(Math.Abs(txtPP_AbsPosA.Text - txtPP_AbsPosB.Text) * UnitToCnt_P)
        timeCount = 1000000
        targetReach = targetReachType.Reached
        targetA = Fix(txtPP_AbsPosA.Text * UnitToCnt_P)
        targetB = Fix(txtPP_AbsPosB.Text * UnitToCnt_P)
        ModuleMotorControl.RunPos(CInt(targetB), False)
    End Sub
#End Region

#Region "Shift Move"
    ''Use position Speed
    Private Sub btnShiftMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShiftMove.Click
        ' An empty or zero shift count or a zero cycle count cancels the start.
        If txtShiftTimes.Text = "" Or txtShiftTimes.Text = "0" Or txtCycles.Text = "0" Then
            Exit Sub
        End If
        ' flag holds the last EMS value received by NewData.
        If Not flag Then Exit Sub

        NStep = 0
        N = Fix(txtShiftTimes.Text)
        M = Fix(txtCycles.Text)
        MCyc = 1

        If flag = False Then
        Else
            ' With error-map filling, the motor first goes to calbr_Start; this call comes before
            ' the profile writes below. For example, N=10 gives moveCnt 24 here and 23 in the
            ' other branch, which instead moves to -offset further down.
            If chkFillErrMapData.Checked Then
                ModuleMotorControl.RunPos(calbr_Start, False)
                moveCnt = 2 * (N + 2)
            Else
                moveCnt = 2 * (N + 2) - 1
                NStep = 0
            End If
        End If

        agent.Write(ODList.PPmode_Speed_Speed, Fix(txtPPPV.Text * ModuleUnit.UnitToCnt_V), False)
        agent.Write(ODList.PPmode_Acceleration_Acceleration, Fix(txtPPPA.Text * ModuleUnit.UnitToCnt_A), False)
        agent.Write(ODList.PPmode_Deceleration_Deceleration, Fix(txtPPPD.Text * ModuleUnit.UnitToCnt_A), False)

        If chkFillErrMapData.Checked = False Then
            ModuleMotorControl.RunPos(CInt(Fix(-1 * txtOffset.Text * UnitToCnt_P)), True)
        End If

        ' tmrPeriod then toggles flag_PauTime on every tick while the shift move runs.
        tmrPeriod.Enabled = True

        flag_Move = True
        flag_PauTime = False

        ' The start and stop buttons share a place on the form; bringing one to the front hides
        ' the other.
        ModuleCrossThreads.ControlBringToFront(btnStopShiftMove)

    End Sub

    Private Sub btnStopShiftMove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStopShiftMove.Click
        ' Stopping turns the motor off instead of halting a move, clears the cycle display and
        ' shows the start button again.
        ModuleMotorControl.MotorOff(False)
        flag_Move = False
        ModuleCrossThreads.ControlText(lblShowCy, "")
        ModuleCrossThreads.ControlBringToFront(btnShiftMove)
    End Sub


    Private Sub llabBackErrM_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llabBackErrM.LinkClicked
        ' Hides the calibration group and switches to the form registered as "SettingEM".
        ModuleCrossThreads.ControlVisible(gbCalibr, False)
        Main.SelectForm("SettingEM", True)
    End Sub
#End Region
#End Region


#Region "Timers"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPeriod.Tick
        If flag_PauTime = False Then
            flag_PauTime = True
        Else
            flag_PauTime = False
        End If
        ' While flag_4SecW is set, each period tick restarts tmr4Sec.
        If flag_4SecW = True Then
            tmr4Sec.Enabled = True
        End If
    End Sub

    Private Sub tmr4Sec_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr4Sec.Tick
        ' One-shot: the first tick stops the timer and clears flag_4SecW.
        tmr4Sec.Enabled = False
        flag_4SecW = False
    End Sub

    Private Sub timerPPmodeDwellTime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerPPmodeDwellTime.Tick
        ' Ticks do nothing while targetReach is WaitingReach.
        If targetReach = targetReachType.Reached Then
            timeCount += timerPPmodeDwellTime.Interval
            ' Below 1000000, timeCount is counting dwell. For example, with a 100 ms interval and
            ' dwellTime 500, the fifth tick after reset reaches 500 and issues the next move.
            If timeCount < 1000000 Then
                If timeCount >= dwellTime Then
                    Select Case PPmovingType
                        Case PPmoveType.Null
                        Case PPmoveType.Relative
                            movingTarget *= -1
                            ModuleMotorControl.RunPos(CInt(Fix(movingTarget)), True)
                        Case PPmoveType.Absolute
                            If movingTarget = 1 Then
                                ModuleMotorControl.RunPos(CInt(targetB), False)
                                movingTarget = 2
                            ElseIf movingTarget = 2 Then
                                ModuleMotorControl.RunPos(CInt(targetA), False)
                                movingTarget = 1
                            End If
                    End Select
                    ' After a move is issued, the counter jumps back into the window at or above
                    ' 1000000.
                    timeCount = 1000000
                End If
            ElseIf timeCount >= 1000200 Then
                timeCount = 0
                targetReach = targetReachType.WaitingReach
            End If
        End If
    End Sub
#End Region

#Region "Value changed"


    Private Sub chkFillErrMapData_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFillErrMapData.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)
        If cb.Checked = True Then
            ' Skipped when the calibration power, partition count and start position are all zero.
            If calbr_Pow = 0 And calbr_Parti = 0 And calbr_Start = 0 Then Return
            ' The distance is 2 to the power calbr_Pow in counts, converted to units and rounded
            ' to 5 decimals; for example, calbr_Pow=10 gives 1024 counts times CntToUnit_P.
            txtDistan.Text = Math.Round((2 ^ CDbl(calbr_Pow)) * CntToUnit_P, 5)
            txtShiftTimes.Text = calbr_Parti
        End If
    End Sub

    Private Sub chkPPRelativeRepetitive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPPRelativeRepetitive.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)
        If cb.Checked = True Then
            ' The two repetitive checkboxes exclude each other. Unchecking one stops the dwell
            ' loop only if it is running that box's move type.
            ModuleCrossThreads.CheckBoxChecked(chkPPAbsoluteRepetitive, False)
        Else
            If PPmovingType = PPmoveType.Relative Then
                PPmovingType = PPmoveType.Null
                timerEnable(timerPPmodeDwellTime, False)
                Main.CurrentRunningMode = Main.MotorRunningMode.Rest
            End If
        End If
    End Sub

    Private Sub chkPPAbsoluteRepetitive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPPAbsoluteRepetitive.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)
        If cb.Checked = True Then
            ModuleCrossThreads.CheckBoxChecked(chkPPRelativeRepetitive, False)
        Else
            If PPmovingType = PPmoveType.Absolute Then
                PPmovingType = PPmoveType.Null
                timerEnable(timerPPmodeDwellTime, False)
                Main.CurrentRunningMode = Main.MotorRunningMode.Rest
            End If
        End If
    End Sub

#End Region

    Private Sub NewData(ByVal index As ComLib.ODList, ByVal val As Object)
        If index = ODList.EMS Then
            ' The EMS value becomes flag. When flag is true, run and reverse are enabled and the
            ' mode selector, txtPPSCS and zero are disabled; when it is false, the reverse holds
            ' and the motor-on button is brought to the front.
            flag = val
            If flag Then
            Else
                ModuleCrossThreads.ControlBringToFront(btnMotorOn)
            End If
            ModuleCrossThreads.ControlEnabled(btnRun, flag)
            ModuleCrossThreads.ControlEnabled(btnReverse, flag)
            ModuleCrossThreads.ControlEnabled(cbbControlMode, Not flag)
            ModuleCrossThreads.ControlEnabled(txtPPSCS, Not flag)
            ModuleCrossThreads.ControlEnabled(btnZero, Not flag)
        End If
    End Sub


End Class
