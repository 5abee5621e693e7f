' Loads the velocity and current monitor fields of the settings form from drive object values.
' Each method starts its asynchronous reads before awaiting them, so the reads can overlap, and
' then writes each result to its control through ModuleCrossThreads. Velocity and acceleration
' counts are scaled into display units. Current values are rounded to three places. Both methods
' are Async Sub, so a caller cannot await their completion.
Imports System.Threading
Imports System.Threading.Tasks
Imports ComLib.ODList, ObjectDictionary = ComLib.ODList

Partial Public Class SettingMP
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Monitor"
    '** Monitor Function Region Start **'
    '///////////////////////////////////////////////////////////////////////////////////////////////////
    Private Async Sub updateVelocity()
        ' All seven reads are started here before the first Await, so they are in flight together
        ' rather than one after another.
        Dim RatedSpeedTask As Task(Of Object) = ModuleDataReader.GetValueAsync(VelMtrRatedVel)
        Dim DecelerationTask As Task(Of Object) = ModuleDataReader.GetValueAsync(VelQstopDecel)
        Dim VelocityReachWindowTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ObjectDictionary.VelocityReachWindow)
        Dim VelocityReachTimeoutTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ObjectDictionary.VelocityReachTimeout)
        Dim VelocityZeroThresholdTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ObjectDictionary.VelocityZeroThreshold)
        Dim VelocityThresholdTimeoutTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ObjectDictionary.VelocityThresholdTimeout)
        Dim OverVelocityTask As Task(Of Object) = ModuleDataReader.GetValueAsync(VelOverVelocity)
        ModuleCrossThreads.ControlText(txtVelocityReachWindow, (Await VelocityReachWindowTask))
        ModuleCrossThreads.ControlText(txtVelocityReachTimeout, (Await VelocityReachTimeoutTask))
        ModuleCrossThreads.ControlText(txtVelocityZeroThreshold, (Await VelocityZeroThresholdTask))
        ModuleCrossThreads.ControlText(txtVelocityThresholdTimeout, (Await VelocityThresholdTimeoutTask))
        ' The unit labels use UnitStr_V and UnitStr_A so they match the scaling applied to the
        ' rated speed, over-velocity and deceleration values below.
        ModuleCrossThreads.ControlText(lblMotorRatedSpeedUnit, UnitStr_V)
        ModuleCrossThreads.ControlText(lblQuickStopDecelerationUnit, UnitStr_A)
        ModuleCrossThreads.ControlText(lblOverVelocityProtectUnit, UnitStr_V)
        ' Assigning Nothing to a Double gives 0. Each value is replaced below when the awaited
        ' Object is converted to Double on assignment.
        Dim RatedSpeedCnt As Double = Nothing
        Dim OverVelocityCnt As Double = Nothing
        Dim DecelerationCnt As Double = Nothing
        RatedSpeedCnt = Await RatedSpeedTask
        OverVelocityCnt = Await OverVelocityTask
        DecelerationCnt = Await DecelerationTask
        ' A count is shown as count times CntToUnit_V with exactly three decimals. For example,
        ' 3000 counts with a factor of 0.001 would display as "3.000".
        ModuleCrossThreads.ControlText(txtMotorRatedSpeed, (RatedSpeedCnt * CntToUnit_V).ToString("F3"))
        ModuleCrossThreads.ControlText(txtOverVelocityProtect, (OverVelocityCnt * CntToUnit_V).ToString("F3"))
        ModuleCrossThreads.ControlText(txtQuickStopDeceleration, (DecelerationCnt * CntToUnit_A).ToString("F3"))
    End Sub
    Private Async Sub updateCurrent()
        ' The current-limit box is bound and filled only when the ControlFunction revision is
        ' above 7. Its edits go to setCurrentLimit, with a range of 0 to 100.
        If ModuleReadOnlyData.Revisions.ControlFunction > 7 Then
            '** Control: Text Limit Command **'
            ModuleTextBoxValidator.TextBoxBinder(txtCurrentLimtSectionValue, AddressOf setCurrentLimit, False, True, 0, 100, Nothing, "NaN", False)
            Dim CurrentLimitSectionTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ObjectDictionary.CurrentLimitSectionValue)
            ' The stored value is multiplied by 100 for display, so a stored 0.8 shows as 80,
            ' within the 0–100 range bound above.
            ModuleCrossThreads.ControlText(txtCurrentLimtSectionValue, (Await CurrentLimitSectionTask) * 100)
        End If
        ' These five reads start only after the current-limit read, when there is one, has
        ' finished.
        Dim OutputPeakCurrentTask As Task(Of Object) = ModuleDataReader.GetValueAsync(CurrentPeak)
        Dim OutputContinuousCurrentTask As Task(Of Object) = ModuleDataReader.GetValueAsync(CurrentContinuos)
        Dim PeakCurrentTimeTask As Task(Of Object) = ModuleDataReader.GetValueAsync(CurrentPeakTimeout)
        Dim CurrentReachWindowTask As Task(Of Object) = ModuleDataReader.GetValueAsync(CurrentWindow)
        Dim CurrentReachTimeoutTask As Task(Of Object) = ModuleDataReader.GetValueAsync(CurrentTimeout)
        Dim OutputPeakCurrent As Single = Await OutputPeakCurrentTask
        Dim OutputContinuousCurrent As Single = Await OutputContinuousCurrentTask

        ' N3 gives three decimals with group separators, so 1234.5678 shows as "1,234.568" in a
        ' culture that uses commas.
        ModuleCrossThreads.ControlText(txtMotorPeakCurrent, Math.Round(OutputPeakCurrent, 3).ToString("N3"))
        ModuleCrossThreads.ControlText(txtMotorContinuousCurrent, Math.Round(OutputContinuousCurrent, 3).ToString("N3"))
        ' The peak-current time is multiplied by 1000 for display, so 0.5 shows as 500.
        ModuleCrossThreads.ControlText(txtMotorPeakCurrentTime, (Await PeakCurrentTimeTask) * 1000)
        Dim CurrentReachWindow As Single = Await CurrentReachWindowTask
        ModuleCrossThreads.ControlText(txtCurrentReachWindow, Math.Round(CurrentReachWindow, 3).ToString("N3"))
        ModuleCrossThreads.ControlText(txtCurrentReachTimeout, (Await CurrentReachTimeoutTask))
        ' The limiter runs after the boxes are filled because it reads
        ' txtMotorContinuousCurrent.Text, written just above. It passes that text along with
        ' ModuleReadOnlyData.OutputPeakCurrent.
        ModuleTextBoxValidator.TextBoxLimiter(txtMotorPeakCurrent, False, True, txtMotorContinuousCurrent.Text, ModuleReadOnlyData.OutputPeakCurrent)
        ' The continuous-current box is limited using ">0" and
        ' ModuleReadOnlyData.OutputContinuousCurrent.
        ModuleTextBoxValidator.TextBoxLimiter(txtMotorContinuousCurrent, False, True, ">0", ModuleReadOnlyData.OutputContinuousCurrent)
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////////////////////
    '** Monitor Function Region End **'
#End Region

End Class
