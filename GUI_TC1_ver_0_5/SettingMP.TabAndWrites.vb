' Handles tab changes on this settings form and writes edited values to the device through
' agent.Write. A tab change stops Timer1, moves to the UI thread if needed and runs the refresh
' routine for the chosen tab. The power stage tab also shows or hides groups by revision, reads
' the device voltage range and binds the OVP/UVP boxes to it, then restarts Timer1. Timer1_Tick
' polls live readings and uses the shared timerDone flag so ticks never overlap. The set routines
' convert box text to device units and write it, and the limit routines clamp each box against its
' paired box.
Imports ComLib

Partial Public Class SettingMP
    Inherits System.Windows.Forms.Form
    Implements IActivate


    Private Async Sub tabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControl.SelectedIndexChanged
        ' When offline and offlineEmptyCheck returns True, the handler exits before stopping the
        ' timer, so nothing changes.
        If Not agent.IsConnected AndAlso offlineEmptyCheck() Then
            Return
        End If

        ' The timer stops on every tab change, and only the power stage branch starts it again, so
        ' polling runs only while that tab is shown and the link is connected.
        Timer1.Stop()

        Dim tabControl As TabControl = CType(sender, TabControl)
        ' When called off the UI thread, the handler re-runs itself on the UI thread and then
        ' returns.
        If tabControl.InvokeRequired Then
            tabControl.Invoke(New Action(Of Object, EventArgs)(AddressOf Me.tabControl_SelectedIndexChanged), sender, e)
            Return
        End If

        Dim currentTab As TabPage = tabControl.SelectedTab
        Dim resuming = currentTab.Equals(tpCurrent)

        If currentTab.Equals(tpCurrent) Then
            updateCurrent()
        ElseIf (currentTab.Equals(tpVelocity)) Then
            updateVelocity()
        ElseIf (currentTab.Equals(tpPosition)) Then
            updatePosition()
        ElseIf (currentTab.Equals(tpMotorStuck)) Then
            updateMS()
        ElseIf (currentTab.Equals(tpPowerStage)) Then
            Dim lowerLimit As Object
            Dim upperLimit As Object

            ' timerDone is reset before the restart so that the first tick runs its reads.
            timerDone = True
            If (agent.IsConnected) Then Timer1.Start()

            ' The thresholds are strict. Power stage revision 5 shows the external 5V group and
            ' revision 4 hides it. Control function above 5 and power stage above 6 gate the other
            ' two groups in the same way.
            If (ModuleReadOnlyData.Revisions.PowerStage > 4) Then
                ControlVisible(gbExtrn5V, True)
            Else
                ControlVisible(gbExtrn5V, False)
            End If

            If (ModuleReadOnlyData.Revisions.ControlFunction > 5) Then
                ControlVisible(gbTemperProt, True)
            Else
                ControlVisible(gbTemperProt, False)
            End If

            If (ModuleReadOnlyData.Revisions.PowerStage > 6) Then
                ControlVisible(tlpDriverTemperature, True)
            Else
                ControlVisible(tlpDriverTemperature, False)
            End If

            ' Both reads start before either is awaited, so they overlap. Both results are in hand
            ' before the lambdas below capture them as limits.
            Dim lowerTask = GetValueAsync(ODList.R_VOLT_LIMITLOW)
            Dim upperTask = GetValueAsync(ODList.R_VOLT_LIMITHIGH)
            upperLimit = Await upperTask
            lowerLimit = Await lowerTask


            TextBoxBinder(txtOVPLim, AddressOf setOvp, Sub() TextBoxLimiter(txtOVPLim, False, True, lowerLimit, upperLimit), True)
            TextBoxBinder_0ex(txtUVPLim, AddressOf setUvp, Sub() TextBoxLimiter_0ex(txtUVPLim, False, True, lowerLimit, upperLimit), True)

            updateVoltage()

        ElseIf (currentTab.Equals(tpModulo)) Then
            updateMod()

        End If
    End Sub

#Region "Current"

    Private Sub setFollowErr()
        agent.Write(ODList.S_CONTERR_DETECTIONWINDOW, txtPositionWindowTimeout.Text, False)
    End Sub

    Private Sub setATFollowErr()
        agent.Write(ODList.S_CONTERR_ERRORWINDOW, txtFollowingErrorWindow.Text, False)
    End Sub

    Private Sub setATFollowErrTimeout()
        ' The warnings are only advice, and the write still happens. Val returns 0 for text that
        ' is not a number, so such text also raises the first warning.
        If (Val(txtFollowingErrorWindowTimeout.Text) = 0) Then ShowWarning(Me, "0 is for disabling following error detection !", True, "Warning")
        If (Val(txtFollowingErrorWindowTimeout.Text) > 500) Then ShowWarning(Me, "Time out value larger than 500 ms may decrease detection sensitivity.", True, "Warning")
        agent.Write(ODList.S_CONTERR_ERRORTIMEOUT, txtFollowingErrorWindowTimeout.Text, False)
    End Sub

    Private Sub setCurr()
        ' "50" becomes 0.5 through late-bound string division.
        agent.Write(ODList.S_CUR_SETPOINT, txtCurrent.Text / 100, False)
    End Sub

    Private Sub setVelo()
        ' Fix truncates toward zero after scaling. With a factor of 10, "1.27" gives 12.7 and
        ' writes 12.
        agent.Write(ODList.S_VEL_SETPOINT, Fix(CDbl(txtVelocity.Text) * UnitToCnt_V), False)
    End Sub

    Private Sub setPeriod()
        agent.Write(ODList.S_VEL_PERIOD, txtPeriod.Text, False)
    End Sub

#End Region

#Region "Voltage"

    Private Sub setVoltageHigh()
        agent.Write(ODList.S_VOLT_HIGH, Convert.ToSingle(txtTripVoltageHigh.Text), False)
    End Sub

    Private Sub limitVoltageHigh()
        ' The high trip point is bounded below by the low box text, and the low trip point is
        ' bounded above by the high box text. This keeps 48 ≤ low ≤ high ≤ 375.
        TextBoxLimiter(txtTripVoltageHigh, False, True, txtTripVoltageLow.Text, 375)
    End Sub

    Private Sub setVoltageLow()
        agent.Write(ODList.S_VOLT_LOW, Convert.ToSingle(txtTripVoltageLow.Text), False)
    End Sub

    Private Sub limitVoltageLow()
        TextBoxLimiter(txtTripVoltageLow, False, True, 48, txtTripVoltageHigh.Text)
    End Sub


    Private Sub setReadyTime()
        ' ToUInt16 throws on text that is not a number or is out of range. The limiter keeps the
        ' value between 1 and 65535.
        Dim value = System.Convert.ToUInt16(txtReadyTime.Text)
        agent.Write(ODList.S_POWER_TIMEOUT, value, False)
    End Sub

    Private Sub limitReadyTime()
        TextBoxLimiter(txtReadyTime, False, False, 1, UInt16.MaxValue)
    End Sub

    Private Sub setOverFreqLevel()
        ' The value is stored in tenths. "50.07" gives 500.7, which floors to 500. The 6553.5 cap
        ' maps exactly to UInt16.MaxValue.
        Dim value = System.Convert.ToUInt16(Math.Floor(Convert.ToSingle(txtOverFreqLel.Text) * 10))
        agent.Write(ODList.S_VOLT_OVERFREQ, value, False)
    End Sub

    Private Sub limitOverFreqLevel()
        TextBoxLimiter(txtOverFreqLel, False, True, txtUnderFreqLel.Text, 6553.5)
    End Sub

    Private Sub setUnderFreqLevel()
        Dim value = Convert.ToUInt16(Math.Floor(Convert.ToSingle(txtUnderFreqLel.Text) * 10))
        agent.Write(ODList.S_VOLT_UNDERFREQ, value, False)
    End Sub

    Private Sub limitUnderFreqLevel()
        ' The upper bound is one tenth step below the over level, so the under level stays
        ' strictly below it.
        TextBoxLimiter(txtUnderFreqLel, False, True, 0, txtOverFreqLel.Text - 0.1)
    End Sub

    Private Sub setOtpTripLevel()
        Dim value = System.Convert.ToSingle(txtOTPTripLvl.Text)
        agent.Write(ODList.S_TEMPHS_PROTECTIONTRIP, value, False)
    End Sub

    Private Sub limitOtpTripLevel()
        TextBoxLimiter(txtOTPTripLvl, False, True, 0, 5)
    End Sub

    Private Sub setOtpClearLevel()
        Dim value = System.Convert.ToSingle(txtOTPClearLvl.Text)
        agent.Write(ODList.S_TEMPHS_PROTECTIONCLEAR, value, False)
    End Sub

    Private Sub limitOtpClearLevel()
        TextBoxLimiter(txtOTPClearLvl, False, True, 0, 5)
    End Sub

    Private Sub setOvp()
        agent.Write(ODList.S_VOLT_MAXLIM, Convert.ToSingle(txtOVPLim.Text), False)
    End Sub

    Private Sub setUvp()
        agent.Write(ODList.S_VOLT_MINLIM, Convert.ToSingle(txtUVPLim.Text), False)
    End Sub

#End Region

#Region "Modulo"
    Private Sub setCurrentLimit()
        Dim sng = CSng(txtCurrentLimtSectionValue.Text / 100)
        agent.Write(ODList.S_CL_CURRENTLIMIT, sng, False)
    End Sub

    Private Sub setModMax()
        ' Fix converts the text late-bound and drops any fraction.
        agent.Write(ODList.S_MD_MAX_WRITE, Fix((txtRangeMax.Text)), False)
    End Sub

    Private Sub limitModMax()
        ' Min and max bound each other through their box texts, so the range stays ordered.
        TextBoxLimiter(txtRangeMax, True, False, txtRangeMin.Text, Integer.MaxValue)
    End Sub

    Private Sub setModMin()
        agent.Write(ODList.S_MD_MIN_WRITE, Fix((txtRangeMin.Text)), False)
    End Sub

    Private Sub limitModMin()
        TextBoxLimiter(txtRangeMin, True, False, Integer.MinValue, txtRangeMax.Text)
    End Sub

#End Region


    Private Async Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The flag is cleared while the awaits are pending, so ticks that arrive meanwhile do
        ' nothing.
        If timerDone Then
            timerDone = False
            ' Every read starts before the first await, so the reads run at the same time.
            Dim vdc = GetValueAsync(ODList.R_ENC_SHADOW)
            If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
                Dim tempAnaInput = GetValueAsync(ODList.INPUT_DRV_TEMPER2)

                Dim acLineFreq = GetValueAsync(ODList.INPUT_MI2_TEMP)


                If ModuleReadOnlyData.Revisions.PowerStage > 6 Then
                    Dim driverTemperature = GetValueAsync(ODList.I_INPUT_BUSVOLT)
                    Dim temp As Single = CSng(Await driverTemperature)
                    ControlText(txtDriverTemperature, Math.Round(temp, 1).ToString("F1"))
                End If

                ' The raw value is in tenths. 600 is shown as "60".
                ControlText(txtACFreq, CStr(Await acLineFreq / 10))

                Dim temp1 As Single = CSng(Await tempAnaInput)
                ControlText(txtTempAnaInput, Math.Round(temp1, 3).ToString("F3"))
            End If

            Dim temp2 As Single = CSng(Await vdc)
            ControlText(txtVDC, Math.Round(temp2, 3).ToString("F3"))

            ' If an await throws, the flag stays False and ticks stay idle until the power stage
            ' tab is selected again.
            timerDone = True
        End If

    End Sub

End Class
''End of Namespace
