' Reads the drive's feedback, limit, velocity, acceleration, homing and profile parameters and
' shows them as current values on the wizard's feedback page. Raw counts are converted to user
' units with the Ori_cntToUnitP, Ori_cntToUnitV and Ori_cntToUnitA factors. The resolution and
' pole-pitch display depends on the control-function revision and, from revision 6, on whether
' MotTyp is rotary. New-value boxes are filled from the modulo values and from SettingFeedback's
' text boxes. Only after both the new resolution and the new pole pitch are non-empty does it run
' NewResolutionSimulator and then LoadFeedbackUnit.
Option Explicit On
Imports System.Runtime.InteropServices
Imports ComLib
Imports System.Threading

Imports System.Windows.Forms.DataVisualization.Charting 'for chart

Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

#Region "Loading Functions"

    ''' <summary>
    ''' Being an Async Sub, it returns to its caller at the first Await that has to wait, and the
    ''' caller cannot wait for the page to finish filling; the follow-up calls at the end run from
    ''' inside this method.
    ''' </summary>
    Private Async Sub LoadFeedback_DataChanged()

        ' Every read is started before any is awaited, so the requests overlap; each task is
        ' awaited later, where its value is displayed.
        Dim FB_Modulo_Max_Task = GetValueAsync(ODList.P03_10_Feedback_Modulo_Max)
        Dim FB_Modulo_Min_Task = GetValueAsync(ODList.P03_11_Feedback_Modulo_Min)
        Dim Over_Pos_Fault_Limit_Task = GetValueAsync(ODList.P13_43_Max_Position_Limit)
        Dim Under_Pos_Fault_limit_Task = GetValueAsync(ODList.P13_44_Min_Position_Limit)
        Dim OverPosFaultLimitTask = GetValueAsync(ODList.P13_41_Over_Position_Fault_Limit)
        Dim UnderPosFaultLimitTask = GetValueAsync(ODList.P13_42_Under_Position_Fault_Limit)
        Dim MotorRatedSpeedTask = GetValueAsync(ODList.P03_31_Motor_Rated_Speed)
        Dim OVPThresholdTask = GetValueAsync(ODList.P13_60_Over_velocity_Threshold)
        Dim SThresholdTask = GetValueAsync(ODList.P13_61_Motor_Stuck_Threshold)
        Dim QuickStopDecTask = GetValueAsync(ODList.P03_72_Quick_Stop_Deceleration)
        Dim HomeSpeedSwitchTask = GetValueAsync(ODList.P18_21_HomeSpeedSwitch)
        Dim HomeSpeedIndexTask = GetValueAsync(ODList.P18_22_HomeSpeedIndex)
        Dim HomeAccTask = GetValueAsync(ODList.P18_23_HomeAcc)
        Dim ProfileVelocityTask = GetValueAsync(ODList.P16_20_Profile_Velocity)
        Dim ProfileAccelerationTask = GetValueAsync(ODList.P16_21_Profile_Accel_Rate)
        Dim ProfileDecelerationTask = GetValueAsync(ODList.P16_22_Profile_Decel_Rate)

#Region "REVISION06 Later, Linear and Rotary monitor in mm"
        ' Revision 6 and later derive the displayed figures from P5-65 and P5-66; older revisions
        ' use P3-01 and P3-02 in the Else branch.
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then

            Dim CurrentMotorEncoderResolutionTask = GetValueAsync(ODList.P05_65_Motor_Encoder_Resolution)
            Dim CurrentMotorPolePitchTask = GetValueAsync(ODList.P05_66_Motor_Pole_Pitch)
            Dim CurrentMotorEncoderResolution As UInt32 = Await CurrentMotorEncoderResolutionTask
            Dim CurrentMotorPolePitch As UInt16 = Await CurrentMotorPolePitchTask
            Dim CurrentMotorScale As UInt32
            Dim CurrentMotorScaledPolePitch As UInt16
            Dim CurrentModuleLength As UInt32

            If MotTyp = MotorType.Rotary Then

                CurrentMotorScale = Await GetValueAsync(ODList.P01_15_Motor_Rotation_Scale_Numerator) 'Rotary ok
                ' VB's / gives a Double, and assigning it to UInt16 rounds to the nearest even
                ' value; e.g. scale 10000, resolution 20000 and pole pitch 3 give 0.5 × 3 = 1.5,
                ' stored as 2.
                CurrentMotorScaledPolePitch = (CurrentMotorScale / CurrentMotorEncoderResolution * CurrentMotorPolePitch)
                ' A product below 0.5 rounds to 0, so the displayed scaled pole pitch is kept at
                ' least 1.
                If CurrentMotorScaledPolePitch <= 0 Then
                    CurrentMotorScaledPolePitch = 1
                End If

                CurrentMotorEncoderResolution = CurrentMotorScale
                CurrentMotorPolePitch = CurrentMotorScaledPolePitch
                ModuleCrossThreads.ControlText(txt_FB_CurrentResolution, CurrentMotorScale) '(used to be resolution here)
                ModuleCrossThreads.ControlText(txt_FB_CurrentPolepitch, CurrentMotorScaledPolePitch) '(ticks per rev, (P1-15, resolution))
            Else
                CurrentModuleLength = Await GetValueAsync(ODList.P01_40_Module_Length) 'IN UNIT OF MM
                ModuleCrossThreads.ControlText(txt_FB_CurrentResolution, CurrentModuleLength)
                ' Example: resolution 5000, pole pitch 10 and module length 50 give 5000 / 10 / 50
                ' × 1000 = 10000.
                ModuleCrossThreads.ControlText(txt_FB_CurrentPolepitch, Math.Round(CurrentMotorEncoderResolution / CurrentMotorPolePitch / CurrentModuleLength * 1000, 3)) '(ticks per unit, unit = meters)(P5-65, P1-40)

            End If

        Else
            Dim Linear_Encoder_Resolution_Task = GetValueAsync(ODList.P03_01_Linear_Encoder_Resolution) 'IN UNIT OF MM
            Dim Module_Quick_Shift_Task = GetValueAsync(ODList.P03_02_Module_Quick_Shift) 'IN UNIT OF MM
            ' Await applies to the task before the division, so a raw 500 becomes 0.5.
            Dim Linear_Encoder_Resolution As Single = Await Linear_Encoder_Resolution_Task / 1000
            ModuleCrossThreads.ControlText(txt_FB_CurrentResolution, DecimalRounding(Linear_Encoder_Resolution, 3, False))
            Dim Module_Quick_Shift As Single = Await Module_Quick_Shift_Task
            ' Quick shift is scaled by the already divided resolution; e.g. raw 2000 with
            ' resolution 0.5 gives 2000 × 0.5 / 1000 = 1.
            Module_Quick_Shift = Module_Quick_Shift * Linear_Encoder_Resolution / 1000
            ModuleCrossThreads.ControlText(txt_FB_CurrentPolepitch, DecimalRounding(Module_Quick_Shift, 3, False))

        End If
#End Region

        '---------------------
        Dim cnt_Reser_Feedback_Registers_6030 As UInt16 = Await GetValueAsync(ODList.P01_89_Cnt_Reser_Feedback_Registers_6030)
        Dim Over_Pos_Fault_Limit As Integer = Await Over_Pos_Fault_Limit_Task 'HEX
        Dim Under_Pos_Fault_limit As Integer = Await Under_Pos_Fault_limit_Task 'HEX
        ' Mask 64 tests bit 6 and mask 128 tests bit 7 of P1-89.
        Dim FB_Resolution_Autodetect_State As Boolean = (cnt_Reser_Feedback_Registers_6030 And 64) > 0
        Dim FB_Quick_Stop_State As Boolean = (cnt_Reser_Feedback_Registers_6030 And 128) > 0

        Dim FB_Modulo_Max As Integer = Await FB_Modulo_Max_Task
        Dim FB_Modulo_Min As Integer = Await FB_Modulo_Min_Task
        ModuleCrossThreads.ControlText(txt_FB_CurrentModuloMax, FB_Modulo_Max)
        ModuleCrossThreads.ControlText(txt_FB_CurrentModuloMin, FB_Modulo_Min)
        ' The new modulo boxes start out equal to the current values read from the drive.
        ModuleCrossThreads.ControlText(txt_FB_NewModuloMax, FB_Modulo_Max)
        ModuleCrossThreads.ControlText(txt_FB_NewModuloMin, FB_Modulo_Min)
        '------------------
        Dim OverPosFaultLimit As Integer = Await OverPosFaultLimitTask
        Dim UnderPosFaultLimit As Integer = Await UnderPosFaultLimitTask
        ' Position limits use the position factor and are rounded to three decimals; the
        ' velocities below use Ori_cntToUnitV and the accelerations use Ori_cntToUnitA.
        ModuleCrossThreads.ControlText(txt_FB_CurrentOverPosFaultLimit, DecimalRounding(OverPosFaultLimit * Ori_cntToUnitP, 3, False))
        ModuleCrossThreads.ControlText(txt_FB_CurrentUnderPosFaultLimit, DecimalRounding(UnderPosFaultLimit * Ori_cntToUnitP, 3, False))
        '--------------
        Dim MotorRatedSpeed As Integer = Await MotorRatedSpeedTask
        ModuleCrossThreads.ControlText(txt_FB_CurrentMotorRatedSpeed, Math.Round(MotorRatedSpeed * Ori_cntToUnitV, 3)) '(P3-01, P5-80, P5-65, ? --> unit per second)(old name: Motor Rated Counts Per Second)
        Dim OVPThreshold As UInt32 = Await OVPThresholdTask
        ModuleCrossThreads.ControlText(txt_FB_CurrentOverVelocityProtect, Math.Round(OVPThreshold * Ori_cntToUnitV, 3))
        Dim SThreshold As UInt32 = Await SThresholdTask
        ' The stuck velocity is rounded to five decimals, unlike the three used for the other
        ' velocities.
        ModuleCrossThreads.ControlText(txt_FB_CurrentMotorStuckVel, Math.Round(SThreshold * Ori_cntToUnitV, 5))
        Dim QuickStopDec As UInt32 = Await QuickStopDecTask
        ModuleCrossThreads.ControlText(txt_FB_CurrentQuickStopDec, Math.Round(QuickStopDec * Ori_cntToUnitA, 3))

        '-------------Home Switch-------------
        ModuleCrossThreads.ControlText(txt_FB_CurrentHomeSpeedSwitch, Format(Await HomeSpeedSwitchTask * Ori_cntToUnitV, "0.####"))
        ' Homing values use the "0.####" format, which shows up to four decimals and drops
        ' trailing zeros; e.g. 12.5 is shown rather than 12.5000.
        ModuleCrossThreads.ControlText(txt_FB_CurrentHomeSpeedIndex, Format(Await HomeSpeedIndexTask * Ori_cntToUnitV, "0.####"))
        ModuleCrossThreads.ControlText(txt_FB_CurrentHomeAcc, Format(Await HomeAccTask * Ori_cntToUnitA, "0.####"))

        '-----Profile Velocity-----
        ModuleCrossThreads.ControlText(txt_FB_CurrentProfileVelocity, Math.Round(Await ProfileVelocityTask * Ori_cntToUnitV, 3))
        '-----Profile Acceleration-----
        ModuleCrossThreads.ControlText(txt_FB_CurrentProfileAcc, Math.Round(Await ProfileAccelerationTask * Ori_cntToUnitA, 3))
        '-----Profile Deceleration-----
        ModuleCrossThreads.ControlText(txt_FB_CUrrentProfileDec, Math.Round(Await ProfileDecelerationTask * Ori_cntToUnitA, 3))
        '---------------------------------

        '--------new position
        ModuleCrossThreads.ControlText(txt_FB_NewResolution, SettingFeedback.txtMotorEncoderResolution.Text)
        ' The new resolution and pole pitch are copied from SettingFeedback's text boxes, so they
        ' stay empty if those boxes are empty.
        ModuleCrossThreads.ControlText(txt_FB_NewPolepitch, SettingFeedback.txtMotorPolePitch.Text)
        Dim status As Boolean
        ' Polls every 20 ms until both new-value fields are non-empty. The loop does not exit
        ' while either new-value field stays empty.
        Do
            Await Task.Delay(20)
            If txt_FB_NewResolution.Text <> "" AndAlso txt_FB_NewPolepitch.Text <> "" Then
                status = True
            End If
        Loop Until status = True 'wait for new parameters
        ' NewResolutionSimulator runs before LoadFeedbackUnit, and it runs only once both
        ' new-value boxes hold text.
        NewResolutionSimulator()
        LoadFeedbackUnit()

    End Sub

#End Region

End Class
