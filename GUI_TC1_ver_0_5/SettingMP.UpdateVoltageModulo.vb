' Fills the settings form with device values fetched through GetValueAsync. One routine handles
' the voltage, frequency and temperature limits, and the other handles the drive range. Each
' routine starts its reads before awaiting them, then writes the results into text boxes and a
' combo box. Revision numbers decide which values are requested and shown, and the calibration
' state decides whether the range boxes can be edited.
Imports ComLib
Imports ComLib.ModBusRTU
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator


Partial Public Class SettingMP
    Inherits Form

    Private Async Sub updateVoltage()
        Dim taskOVPLim = GetValueAsync(ODList.OVERVOLT_TRIP_LEV)
        Dim taskUVPLim = GetValueAsync(ODList.UNDERVOLT_TRIP_LEV)
        Dim taskTripVoltageHigh = GetValueAsync(ODList.V_OUT_HI)
        Dim taskTripVoltageLow = GetValueAsync(ODList.V_OUT_LO)
        Dim taskReadyTime = GetValueAsync(ODList.LIMIT_ZERO_CROSS_RDY_TIME)

        ' Frequency and over-temperature values are only requested when ControlFunction is above
        ' 5.
        If Revisions.ControlFunction > 5 Then
            Dim taskOverFreq = GetValueAsync(ODList.OV_FREQ_LEV)
            Dim taskUnderFreq = GetValueAsync(ODList.UV_FREQ_LEV)
            Dim taskOTPClear = GetValueAsync(ODList.OTP_CLR_TEMP)
            Dim taskOTPTrip = GetValueAsync(ODList.OTP_TRIP_TEMP)
            Dim taskOTPMode = GetValueAsync(ODList.OTP_CLR_MODE)

            ' The raw value is divided by 10 for display, so a read of 505 shows as 50.5.
            txtOverFreqLel.Text = Await taskOverFreq / 10
            txtUnderFreqLel.Text = Await taskUnderFreq / 10

            txtOTPClearLvl.Text = Await taskOTPClear
            txtOTPTripLvl.Text = Await taskOTPTrip

            cbbSelectedIndex(cbOTPMode, Await taskOTPMode)
        End If

        txtOVPLim.Text = Await taskOVPLim
        txtUVPLim.Text = Await taskUVPLim

        txtTripVoltageHigh.Text = Await taskTripVoltageHigh  'High Voltage Trip Limit (V)
        txtTripVoltageLow.Text = Await taskTripVoltageLow

        ' The ready-time read is started unconditionally above, but its result is shown only when
        ' PowerStage is above 4.
        If Revisions.PowerStage > 4 Then
            txtReadyTime.Text = Await taskReadyTime
        End If


    End Sub

    Private Async Sub updateMod()
        Dim taskRangeMax = GetValueAsync(ODList.DRIVE_RANGE_MAX)
        Dim taskRangeMin = GetValueAsync(ODList.DRIVE_RANGE_MIN)
        Dim taskLinkGearTeeth = GetValueAsync(ODList.ELE_GEARING_RATIO_DEN)
        Dim taskMotorGearTeeth = GetValueAsync(ODList.ELE_GEARING_RATIO_NUM)
        ' The calibration state is awaited first because its bits decide below whether the range
        ' boxes are editable.
        Dim strCalibration As UInt16 = Await GetValueAsync(ODList.CAL_STATE)
        Dim intLinkGearTeeth As Integer = Await taskLinkGearTeeth
        Dim intMotorGearTeeth As Integer = Await taskMotorGearTeeth
        Dim LimitRmin As Boolean = (strCalibration And &H40) > 0
        Dim LimitRmax As Boolean = (strCalibration And &H80) > 0
        Dim intRangeMax As Integer = Await taskRangeMax
        Dim intRangeMin As Integer = Await taskRangeMin

        ControlText(txtRangeMax, intRangeMax)
        ControlText(txtRangeMin, intRangeMin)

        ' Bits &H40 and &H80 of the calibration state are tested. If exactly one is set, e.g.
        ' state &H40, both boxes are locked; if neither or both are set, the motor-type check
        ' decides.
        If (LimitRmin Xor LimitRmax) Then
            ControlEnabled(txtRangeMax, False)
            ControlEnabled(txtRangeMin, False)
        ElseIf MotTyp = MotorType.Linear Then
            ControlEnabled(txtRangeMax, False)
            ControlEnabled(txtRangeMin, False)
        Else
            ' The setter and limit handlers are bound only in this branch, where the boxes are
            ' editable.
            ControlEnabled(txtRangeMax, True)
            ControlEnabled(txtRangeMin, True)
            TextBoxBinder(txtRangeMax, AddressOf setModMax, AddressOf limitModMax, False)
            TextBoxBinder(txtRangeMin, AddressOf setModMin, AddressOf limitModMin, False)
        End If
    End Sub

End Class
