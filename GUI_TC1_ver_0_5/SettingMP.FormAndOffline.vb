' Lets an operator edit the drive's motion-profile settings on a tabbed form, covering current,
' velocity, position, motor stuck, power stage and modulo pages, with each text box tied to one
' object-dictionary entry. On load, each box gets a write action that converts its text to device
' units and sends it through agent.Write; many also get a second action that re-bounds a related
' box with TextBoxLimiter. On activation, the form refreshes the selected tab when a device is
' connected or offline data is present, and subscribes TimerEnable to Main.SavingToFlash so saves
' can start and stop Timer1. MP_OfflinePart fills the selected tab from stored offline values,
' applying the inverse of each conversion used on the write side.
Imports Microsoft.Win32
Imports OD = ComLib.ODList

Imports GUI_TC1_ver_0_5.ModuleReadOnlyData
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator

Partial Public Class SettingMP
    Inherits Form
    Implements IActivate
#Region "Form - Load / Activated / Deactivate"
    ''' <summary>
    ''' Registers one binding per editable box. Each write lambda converts the text and writes it
    ''' with the third argument False, and the trailing arguments give either numeric bounds with a
    ''' unit tag or a separate limit action.
    ''' </summary>
    Private Sub SettingMP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '=================================
        '窗体上控件的初始化
        '=================================
#Region "Current"
        ' The sensitivity box is bound only on controller revisions above 7; MP_OfflinePart fills
        ' it under the same test.
        If Revisions.ControlFunction > 7 Then
            TextBoxBinder(Me.txtCurrentLimtSectionValue, Sub()
                                                             ' The box holds a percentage and the device stores a
                                                             ' fraction, so 50 is written as 0.5.
                                                             Dim sensitivity As Single = CSng(CDbl(Me.txtCurrentLimtSectionValue.Text) / 100)
                                                             agent.Write(OD.SW_CurrentSensitivity, sensitivity, False)
                                                         End Sub, False, True, 0, 100, Nothing, "NaN", False)
        End If
        TextBoxBinder(Me.txtMotorPeakCurrent, Sub()
                                                  Dim peakCurrent As Single = CSng(Me.txtMotorPeakCurrent.Text)
                                                  ' Reformats the box to three decimals, so 2.34567
                                                  ' becomes "2.346", but the unrounded parsed value is
                                                  ' what gets written.
                                                  Me.txtMotorPeakCurrent.Text = Math.Round(peakCurrent, 3).ToString("N3")
                                                  agent.Write(OD.NegativePeakCurrentLimit, peakCurrent, False)
                                              End Sub, Sub()
                                                       End Sub, True)

        TextBoxBinder(Me.txtMotorContinuousCurrent, Sub()
                                                        Dim continuousCurrent As Single = CSng(Me.txtMotorContinuousCurrent.Text)
                                                        Me.txtMotorContinuousCurrent.Text = Math.Round(continuousCurrent, 3).ToString("N3")
                                                        agent.Write(OD.ContinuousCurrent, continuousCurrent, False)
                                                        ' A new continuous current becomes the first bound
                                                        ' of the peak-current box and OutputPeakCurrent the
                                                        ' second. Positions 4 and 5 are used as lower and
                                                        ' upper bounds at the position limits below, so peak
                                                        ' current is kept at or above continuous current.
                                                        TextBoxLimiter(Me.txtMotorPeakCurrent, False, True, Me.txtMotorContinuousCurrent.Text, OutputPeakCurrent)
                                                    End Sub, Sub()
                                                                 ' The continuous current box is bounded between a
                                                                 ' strictly positive value and
                                                                 ' OutputContinuousCurrent.
                                                                 TextBoxLimiter(Me.txtMotorContinuousCurrent, False, True, ">0", OutputContinuousCurrent)
                                                             End Sub, True)

        TextBoxBinder(Me.txtMotorPeakCurrentTime, Sub()
                                                      ' The box is in milliseconds and the device takes
                                                      ' seconds, so 250 is written as 0.25; MP_OfflinePart
                                                      ' multiplies by 1000 to reverse this.
                                                      Dim peakTime As Single = CSng(CDbl(Me.txtMotorPeakCurrentTime.Text) / 1000)
                                                      agent.Write(OD.PeakCurrent, peakTime, False)
                                                  End Sub, False, False, 0, 3.4028234E+35F, Nothing, "NaN", False)

        TextBoxBinder(Me.txtCurrentReachWindow, Sub()
                                                    ' Here the bounds come from the dictionary entry
                                                    ' itself (OD.CurrentReachWindow) rather than from
                                                    ' literal numbers.
                                                    Dim reachWindow As Single = CSng(Me.txtCurrentReachWindow.Text)
                                                    agent.Write(OD.CurrentReachWindow, reachWindow, False)
                                                End Sub, False, True, OD.CurrentReachWindow, Nothing, "NaN", False)

        TextBoxBinder(Me.txtCurrentReachTimeout, Sub()
                                                     Dim reachTimeout As Single = CSng(Me.txtCurrentReachTimeout.Text)
                                                     agent.Write(OD.CurrentReachTimeout, reachTimeout, False)
                                                 End Sub, False, False, OD.CurrentReachTimeout, Nothing, "NaN", False)
#End Region

#Region "Velocity"
        'Move Velocity Profile
        TextBoxBinder(Me.txtVelocityReachWindow, Sub()
                                                     ' The four reach and zero-threshold entries on this
                                                     ' page pass the box text with no unit scaling.
                                                     agent.Write(OD.VelocityReachWindow, Me.txtVelocityReachWindow.Text, False)
                                                 End Sub, False, False, OD.VelocityReachWindow, Nothing, "NaN", False)

        TextBoxBinder(Me.txtVelocityReachTimeout, Sub()
                                                      agent.Write(OD.VelocityReachTimeout, Me.txtVelocityReachTimeout.Text, False)
                                                  End Sub, False, False, OD.VelocityReachTimeout, Nothing, "NaN", False)

        TextBoxBinder(Me.txtVelocityZeroThreshold, Sub()
                                                       agent.Write(OD.VelocityZeroThreshold, Me.txtVelocityZeroThreshold.Text, False)
                                                   End Sub, False, False, OD.VelocityZeroThreshold, Nothing, "NaN", False)

        TextBoxBinder(Me.txtVelocityThresholdTimeout, Sub()
                                                          agent.Write(OD.VelocityZeroTimeout, Me.txtVelocityThresholdTimeout.Text, False)
                                                      End Sub, False, False, OD.VelocityZeroTimeout, Nothing, "NaN", False)

        'Maximum Velocity
        TextBoxBinder(Me.txtMotorRatedSpeed, Sub()
                                                 ' User units are scaled to counts and truncated
                                                 ' toward zero by Fix; if the product is 1234.9, 1234
                                                 ' is written.
                                                 agent.Write(OD.MotorMaxRPM, Fix(CDbl(Me.txtMotorRatedSpeed.Text) * UnitToCnt_V), False)
                                             End Sub, Sub()
                                                          ' A non-zero over-velocity protection value caps the
                                                          ' rated speed. When it is zero, the cap is the
                                                          ' largest Integer count expressed in user units; in
                                                          ' both cases the floor is one count.
                                                          If CDbl(Me.txtOverVelocityProtect.Text) <> 0 Then
                                                              TextBoxLimiter(Me.txtMotorRatedSpeed, False, True, 1 * CntToUnit_V, Me.txtOverVelocityProtect.Text)
                                                          Else
                                                              TextBoxLimiter(Me.txtMotorRatedSpeed, False, True, 1 * CntToUnit_V, Integer.MaxValue * CntToUnit_V)
                                                          End If
                                                      End Sub, True)

        TextBoxBinder(Me.txtQuickStopDeceleration, Sub()
                                                       ' Acceleration is scaled with UnitToCnt_A and
                                                       ' truncated; the "A", "V" and "P" tags in these
                                                       ' bindings match the conversion family each write
                                                       ' uses.
                                                       agent.Write(OD.QuickStopDeceleration, Fix(CDbl(Me.txtQuickStopDeceleration.Text) * UnitToCnt_A), False)
                                                   End Sub, False, True, 1, Integer.MaxValue, Nothing, "A", False)

        TextBoxBinder(Me.txtOverVelocityProtect, Sub()
                                                     agent.Write(OD.OverVelocityProtection, Fix(CDbl(Me.txtOverVelocityProtect.Text) * UnitToCnt_V), False)
                                                 End Sub, False, True, 0, Integer.MaxValue, Nothing, "V", False)
#End Region

#Region "Position"
        'Position Limits
        '限位值单位转换
        TextBoxBinder(Me.txtCommandForwardLimit, Sub()
                                                     ' Command limits are written as raw integer counts
                                                     ' without unit conversion. After writing, the
                                                     ' backward limit's upper bound is set to this value
                                                     ' so backward never exceeds forward.
                                                     agent.Write(OD.PositionLimitPlus, Fix(Me.txtCommandForwardLimit.Text), False)
                                                     TextBoxLimiter(Me.txtCommandBackwardLimit, True, False, Integer.MinValue, Fix(Me.txtCommandForwardLimit.Text))
                                                 End Sub, Sub()
                                                          End Sub, False)

        TextBoxBinder(Me.txtCommandBackwardLimit, Sub()
                                                      agent.Write(OD.PositionLimitMinus, Fix(Me.txtCommandBackwardLimit.Text), False)
                                                      ' Mirror of the forward limit: the forward box's
                                                      ' lower bound becomes the backward value.
                                                      TextBoxLimiter(Me.txtCommandForwardLimit, True, False, Fix(Me.txtCommandBackwardLimit.Text), Integer.MaxValue)
                                                  End Sub, Sub()
                                                           End Sub, False)

        TextBoxBinder(Me.txtOverPosFaultLimit, Sub()
                                                   ' Fault limits, unlike command limits, are entered
                                                   ' in user units and scaled to counts; MP_OfflinePart
                                                   ' shows them scaled back with three decimals.
                                                   agent.Write(OD.SecondPositionLimitPlus, Fix(CDbl(Me.txtOverPosFaultLimit.Text) * UnitToCnt_P), False)
                                               End Sub, True, True, Integer.MinValue, Integer.MaxValue, Nothing, "P", False)

        TextBoxBinder(Me.txtUnderPosFaultLimit, Sub()
                                                    agent.Write(OD.SecondPositionLimitMinus, Fix(CDbl(Me.txtUnderPosFaultLimit.Text) * UnitToCnt_P), False)
                                                End Sub, True, True, Integer.MinValue, Integer.MaxValue, Nothing, "P", False)

        TextBoxBinder(Me.txtPositionWindow, Sub()
                                                agent.Write(OD.PositionReachWindow, Me.txtPositionWindow.Text, False)
                                            End Sub, False, False, OD.PositionReachWindow, Nothing, "NaN", False)

        ' The timeout and following-error boxes delegate their writes to the named set methods
        ' instead of inline lambdas.
        TextBoxBinder(Me.txtPositionWindowTimeout, Sub() setFollowErr(), False, False, OD.PositionReachTimeout, Nothing, "NaN", False)

        TextBoxBinder(Me.txtFollowingErrorWindow, Sub() setATFollowErr(), False, False, 1, UInteger.MaxValue, Nothing, "NaN", False)

        TextBoxBinder(Me.txtFollowingErrorWindowTimeout, Sub() setATFollowErrTimeout(), False, False, OD.PositionFollowingWindowTimeout, Nothing, "NaN", False)
#End Region

#Region "Motor Stuck"
        ' Stuck current is bounded 0–100 and stuck velocity 0 to UInteger.MaxValue; the offline
        ' fill multiplies the stored current by 100.
        TextBoxBinder(Me.txtCurrent, Sub() setCurr(), False, False, 0, 100, Nothing, "NaN", False)

        TextBoxBinder(Me.txtVelocity, Sub() setVelo(), False, False, 0UI, UInteger.MaxValue, Nothing, "V", False)

        TextBoxBinder(Me.txtPeriod, Sub() setPeriod(), False, False, OD.OutputStuckTimeout, Nothing, "NaN", False)
#End Region

#Region "Power Stage"
        'Product Voltage protection Limits
        TextBoxBinder(Me.txtTripVoltageHigh, Sub() setVoltageHigh(), Sub() limitVoltageHigh(), True)

        TextBoxBinder(Me.txtTripVoltageLow, Sub() setVoltageLow(), Sub() limitVoltageLow(), True)

        TextBoxBinder(Me.txtReadyTime, Sub() setReadyTime(), Sub() LimitReadyTime(), True)

        'Drive Temperature Protection Limits
        TextBoxBinder(Me.txtOverFreqLel, Sub() setOverFreqLevel(), Sub() LimitOverFreqLevel(), True)

        TextBoxBinder(Me.txtUnderFreqLel, Sub() setUnderFreqLevel(), Sub() LimitUnderFreqLevel(), True)

        TextBoxBinder(Me.txtOTPTripLvl, Sub() setOtpTripLevel(), Sub() LimitOTPTripLevel(), False)

        TextBoxBinder(Me.txtOTPClearLvl, Sub() setOtpClearLevel(), Sub() LimitOTPClearLevel(), False)
#End Region
    End Sub

    ''' <summary>
    ''' Runs on every activation so the visible tab always reflects the current device or offline
    ''' data.
    ''' </summary>
    Private Sub SettingMP_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Continues when connected, or when offline and offlineEmptyCheck returns False. Otherwise
        ' every control's text is cleared so stale values are not shown.
        If (agent.IsConnected) OrElse Not offlineEmptyCheck() Then
            clearRequestAndReceive()

            '调整为显示当前Tab页面的内容
            tabControl_SelectedIndexChanged(Me.tabControl, Nothing)
            ' The frequency group is shown for controller revisions above 5, matching the revision
            ' test in cbOTPMode_SelectedIndexChanged.
            If Revisions.ControlFunction > 5 Then
                ControlVisible(Me.gbFreq, True)
            Else
                ControlVisible(Me.gbFreq, False)
            End If
            ' Removing before adding keeps exactly one subscription across repeated activations; a
            ' second AddHandler alone would make TimerEnable run twice per event.
            RemoveHandler Main.SavingToFlash, AddressOf TimerEnable
            AddHandler Main.SavingToFlash, AddressOf TimerEnable
        Else
            ControlTextClear(Me)
        End If
    End Sub

    ''' <summary>
    ''' When disconnected, the method returns without stopping Timer1 or removing the SavingToFlash
    ''' handler.
    ''' </summary>
    Private Sub SettingMP_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        If agent.IsConnected Then
            Timer1.Stop()
            RemoveHandler Main.SavingToFlash, AddressOf TimerEnable
        Else
            Return
        End If
    End Sub
#End Region

    Private Sub cbOTPMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbOTPMode.SelectedIndexChanged
        If Revisions.ControlFunction > 5 Then
            ' SelectedIndex is -1 when nothing is selected, so the check below prevents writing -1
            ' as a mode.
            Dim mode As Short = CShort(cbOTPMode.SelectedIndex)
            If mode < 0 Then Return
            agent.Write(OD.DriverTempCheckMode, mode, False)
        End If
    End Sub

    ''' <summary>
    ''' Handler for Main.SavingToFlash, which may be raised off the UI thread. It starts Timer1 when
    ''' enabled is True and stops it otherwise, then repaints the form.
    ''' </summary>
    Public Sub TimerEnable(ByVal enabled As Boolean)
        If Me.InvokeRequired Then
            ' Re-enters this method on the form's thread through a synchronous Invoke, since the
            ' timer and Refresh must be touched there.
            Me.Invoke(New Action(Of Boolean)(AddressOf TimerEnable), New Object() {enabled})
        Else
            If enabled Then
                Timer1.Start()
            Else
                Timer1.Stop()
            End If
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' 脱机模式下对窗体上的数据进行填充（MotionProfiler页面）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub MP_OfflinePart(ByVal sender As TabControl)
        ' Marshals to the tab control's thread first; the Return stops the original caller from
        ' also running the body.
        If sender.InvokeRequired Then
            sender.Invoke(New Action(Of TabControl)(AddressOf MP_OfflinePart), New Object() {sender})
            Return
        End If
        '窗体上输入框值显示数据
        Dim selectedPage As TabPage = sender.SelectedTab
        ' Select Case True runs the first Case whose page equals the selected tab, so only the
        ' visible page is filled.
        Select Case True
            Case selectedPage.Equals(Me.tpCurrent)
#Region "Current"
                If Revisions.ControlFunction > 7 Then
                    ' Reverses the write-side division by 100, so a stored 0.5 shows as 50.
                    ControlText(Me.txtCurrentLimtSectionValue, offlineGetValue(OD.SW_CurrentSensitivity) * 100)
                End If
                ' Current values are rounded to three decimals, matching the formatting applied
                ' when the user edits these boxes.
                ControlText(txtMotorPeakCurrent, Math.Round(Convert.ToSingle(offlineGetValue(OD.NegativePeakCurrentLimit)), 3).ToString("N3"))
                ControlText(txtMotorContinuousCurrent, Math.Round(Convert.ToSingle(offlineGetValue(OD.ContinuousCurrent)), 3).ToString("N3"))
                ControlText(txtMotorPeakCurrentTime, offlineGetValue(OD.PeakCurrent) * 1000)
                ControlText(txtCurrentReachWindow, Math.Round(Convert.ToSingle(offlineGetValue(OD.CurrentReachWindow)), 3).ToString("N3"))
                ControlText(txtCurrentReachTimeout, offlineGetValue(OD.CurrentReachTimeout))
#End Region
            Case selectedPage.Equals(Me.tpVelocity)
#Region "Velocity"
                'Move Velocity Profile
                ControlText(txtVelocityReachWindow, offlineGetValue(OD.VelocityReachWindow))
                ControlText(txtVelocityReachTimeout, offlineGetValue(OD.VelocityReachTimeout))
                ControlText(txtVelocityZeroThreshold, offlineGetValue(OD.VelocityZeroThreshold))
                ControlText(txtVelocityThresholdTimeout, offlineGetValue(OD.VelocityZeroTimeout))
                'Maximum Velocity
                ControlText(lblMotorRatedSpeedUnit, UnitStr_V)
                ControlText(lblQuickStopDecelerationUnit, UnitStr_A)
                ControlText(lblOverVelocityProtectUnit, UnitStr_V)
                ' Stored counts are converted to user units with CntToUnit_V and shown as fixed
                ' three-decimal text.
                ControlText(txtMotorRatedSpeed, (Convert.ToDouble(offlineGetValue(OD.MotorMaxRPM)) * CntToUnit_V).ToString("F3"))
                ControlText(txtOverVelocityProtect, (Convert.ToDouble(offlineGetValue(OD.OverVelocityProtection)) * CntToUnit_V).ToString("F3"))
                ControlText(txtQuickStopDeceleration, (Convert.ToDouble(offlineGetValue(OD.QuickStopDeceleration)) * CntToUnit_A).ToString("F3"))
#End Region
            Case selectedPage.Equals(Me.tpPosition)
#Region "Position"
                ControlText(txtPositionWindow, offlineGetValue(OD.PositionReachWindow))
                ControlText(txtPositionWindowTimeout, offlineGetValue(OD.PositionReachTimeout))
                ControlText(txtFollowingErrorWindow, offlineGetValue(OD.PositionFollowingWindow))
                ControlText(txtFollowingErrorWindowTimeout, offlineGetValue(OD.PositionFollowingWindowTimeout))

                'Position Limits
                ControlText(lblOverPosFaultLimitUnit, UnitStr_P)
                ControlText(lblUnderPosFaultLimitUnit, UnitStr_P)
                ' Reads the status/control word and tests bit 6 (&H40) for the minus tracking flag
                ' and bit 7 (&H80) for the plus tracking flag.
                Dim bit As UShort = offlineGetValue(OD.Status_Control)
                Dim trackingLmtMinus As Boolean = (bit And &H40) > 0
                Dim trackingLmtPlus As Boolean = (bit And &H80) > 0

                Dim plus As Integer = 0
                Dim minus As Integer = 0
                Dim posFaultLmtPlus As Double = 0
                Dim posFaultLmtMinus As Double = 0
                plus = offlineGetValue(OD.PositionLimitPlus)
                minus = offlineGetValue(OD.PositionLimitMinus)
                posFaultLmtPlus = Convert.ToDouble(offlineGetValue(OD.SecondPositionLimitPlus))
                posFaultLmtMinus = Convert.ToDouble(offlineGetValue(OD.SecondPositionLimitMinus))
                ' Command limits are shown as raw counts, matching how they are written with no
                ' unit conversion.
                ControlText(txtCommandForwardLimit, plus)
                ControlText(txtCommandBackwardLimit, minus)
                ControlText(txtOverPosFaultLimit, (posFaultLmtPlus * CntToUnit_P).ToString("F3"))
                ControlText(txtUnderPosFaultLimit, (posFaultLmtMinus * CntToUnit_P).ToString("F3"))
#End Region
            Case selectedPage.Equals(Me.tpMotorStuck)
#Region "Motor Stuck"
                'Stuck
                If offlineGetValue(OD.OutputStuckCurrent).ToString <> "" Then
                    ControlText(txtCurrent, (offlineGetValue(OD.OutputStuckCurrent) * 100))
                Else
                    ControlText(txtCurrent, "")
                End If
                ControlText(txtPeriod, offlineGetValue(OD.OutputStuckTimeout))
                ControlText(lblVelocityUnit, UnitStr_V)
                Dim v As UInt32 = 0
                ' The same empty check guards velocity. Otherwise the value is taken as UInt32 and
                ' scaled to user units with three decimals.
                If offlineGetValue(OD.OutputStuckVelocity).ToString <> "" Then
                    v = offlineGetValue(OD.OutputStuckVelocity)
                    ControlText(txtVelocity, (v * CntToUnit_V).ToString("F3"))
                Else
                    ControlText(txtVelocity, "")
                End If

#End Region
            Case selectedPage.Equals(Me.tpPowerStage)
#Region "Power Stage"
                'External 5V
                If offlineGetFeatureVersion("PowerStage") > 4 Then
                    ControlVisible(gbExtrn5V, True)
                Else
                    ControlVisible(gbExtrn5V, False)
                End If


                If offlineGetFeatureVersion("ControlFunction") > 5 Then
                    ControlVisible(gbTemperProt, True)
                Else
                    ControlVisible(gbTemperProt, False)
                End If
                ' The driver temperature layout is hidden on every offline fill, whatever the
                ' feature versions.
                ControlVisible(tlpDriverTemperature, False)

                'Drive Temperature Protection Limits
                If offlineGetFeatureVersion("ControlFunction") > 5 Then
                    ' Frequency levels are stored in tenths, so a stored 855 is shown as 85.5; Val
                    ' parses the leading numeric part of the value.
                    ControlText(txtOverFreqLel, Val(offlineGetValue(OD.Sub2DriveTempOverTempLel)) / 10.0R)
                    ControlText(txtUnderFreqLel, Val(offlineGetValue(OD.Sub2DriveTempUnderTempLel)) / 10.0R)
                    ControlText(txtOTPClearLvl, offlineGetValue(OD.DriverTempLevelClear))
                    ControlText(txtOTPTripLvl, offlineGetValue(OD.DriverTempLevelTrip))
                    ' Selects the check-mode item from the stored value, the counterpart of
                    ' cbOTPMode writing its SelectedIndex.
                    cbbSelectedIndex(cbOTPMode, offlineGetValue(OD.DriverTempCheckMode))

                End If

                ' Voltage limits, trip levels and ready time are shown exactly as stored, with no
                ' scaling.
                ControlText(txtOVPLim, offlineGetValue(OD.AmpOverVoltageLimit))
                ControlText(txtUVPLim, offlineGetValue(OD.AmpUnderVoltageLimit))
                ControlText(txtTripVoltageHigh, offlineGetValue(OD.AmpUnderOverVoltageTrip))
                ControlText(txtTripVoltageLow, offlineGetValue(OD.AmpUnderVoltageTrip))
                ControlText(txtReadyTime, offlineGetValue(OD.ControlReadyTime))
#End Region
            Case selectedPage.Equals(Me.tpModulo)
#Region "Modulo"
                ' Modulo range limits are shown unscaled, and the Load handler binds no write
                ' action for them.
                ControlText(txtRangeMax, offlineGetValue(OD.RangeLimitPlus))
                ControlText(txtRangeMin, offlineGetValue(OD.RangeLimitMinus))
#End Region
        End Select

    End Sub

End Class
