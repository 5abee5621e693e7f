' Reads drive values through GetValueAsync and shows them on the velocity tuning form.
' updateVelocityLoopGain starts eight reads, stores three VelKp/VelKi sets in VelGain and shows
' the set chosen by gainIndex. updateAutoTune picks the pole pitch source from Revisions, then
' derives velocity, acceleration and distance limits with the CntToUnit/UnitToCnt factors. Both
' are Async Sub, so callers cannot await them.
Imports ComLib

Partial Public Class TuneVelocity
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------
    '   <updateVelocityLoopGain>                [Sub Routine]
    '       updates velocity loop gain
    '----------------------------------------------------------
    Public Async Sub updateVelocityLoopGain()

        ' Every read is started before the first Await so they may overlap; awaiting in fixed
        ' order keeps each result tied to its own field.
        Dim tVelKp0 = GetValueAsync(ODList.VelKp_Set0_3250_06)
        Dim tVelKp1 = GetValueAsync(ODList.VelKp_Set1_3251_06)
        Dim tVelKp2 = GetValueAsync(ODList.VelKp_Set2_3252_06)
        Dim tVelKi0 = GetValueAsync(ODList.VelKi_Set0_3250_07)
        Dim tVelKi1 = GetValueAsync(ODList.VelKi_Set1_3251_07)
        Dim tVelKi2 = GetValueAsync(ODList.VelKi_Set2_3252_07)
        Dim tVelKpAI = GetValueAsync(ODList.VelGainAI_323B_i)
        Dim tVelKpVI = GetValueAsync(ODList.VelGainVI_323A_i)

        VelGain(0).VelKp = CSng(Await tVelKp0)
        VelGain(1).VelKp = CSng(Await tVelKp1)
        VelGain(2).VelKp = CSng(Await tVelKp2)
        VelGain(0).VelKi = CSng(Await tVelKi0)
        VelGain(1).VelKi = CSng(Await tVelKi1)
        VelGain(2).VelKi = CSng(Await tVelKi2)

        ControlText(txtVelKpAI, CStr(Await tVelKpAI))
        ControlText(txtVelKpVI, CStr(Await tVelKpVI))

        ' gainIndex picks which stored set fills the edit boxes, and the combo box is then moved
        ' to the same index.
        If gainIndex = 0 Then
            ControlText(txtVelKp, CStr(VelGain(0).VelKp))
            ControlText(txtVelKi, CStr(VelGain(0).VelKi))
        Else
            ControlText(txtVelKp, CStr(VelGain(gainIndex).VelKp))
            ControlText(txtVelKi, CStr(VelGain(gainIndex).VelKi))
        End If
        ComboBoxSelectedIndex(cbbGainSet, gainIndex)

    End Sub

    Private Async Sub updateAutoTune()

        '--- Read Data
        Dim tMaxVelocity = GetValueAsync(ODList.MaxProfileVelocity_607F_i)
        Dim tQuickStopDec = GetValueAsync(ODList.QuickStopDec_6085_i)

        '----- Read Pole Pitch 
        If Revisions.ControlFunction > 5 Then
            ' A ControlFunction revision above 5 gives pole pitch as a numerator/denominator
            ' ratio, while older ones use a single object.
            polePitch = CSng(Await GetValueAsync(ODList.PolePitchNumerator_3215_01) / Await GetValueAsync(ODList.PolePitchDenominator_3215_02))
        Else
            polePitch = CSng(Await GetValueAsync(ODList.PolePitch_3285_i))
        End If

        '---- Velocity Acceleration Rate
        velApp = CInt(Await tMaxVelocity)
        qckStopDec = CInt(Await tQuickStopDec)

        ' The limit starts at twice the pole pitch, is raised to at least 40000 counts, then
        ' capped at half of velApp. With polePitch 10000 and velApp 60000, 20000 rises to 40000,
        ' and the cap of 30000 wins because it is applied last.
        Dim tVelLimit As Single = CSng(Math.Round(CSng(polePitch * 2) * CntToUnit_V, 3))
        If tVelLimit * UnitToCnt_V < 40000 Then
            tVelLimit = 40000 * CntToUnit_V
        End If
        If tVelLimit > velApp / 2 * CntToUnit_V Then
            tVelLimit = CSng(velApp / 2 * CntToUnit_V)
        End If

        ControlText(txtATVelocityLimit, Math.Round(tVelLimit, 3))


        If Revisions.ControlLoop = 1 Then
            ' With ControlLoop 1, acceleration scales qckStopDec by MaxCurrent/1000. Otherwise it
            ' scales by VelLimit divided by SpeedControlChangeTime.
            Dim tAccelerationLimit As UShort = CUShort(Await GetValueAsync(ODList.MaxCurrent_6073_i))

            ControlText(txtAccelerationLimit, Math.Round(qckStopDec * CntToUnit_A * tAccelerationLimit / 1000, 3))

        Else
            Dim tVelLmtCountUnit As Single = CSng(Await GetValueAsync(ODList.VelLimit_328E_i))
            Dim tSpdChgTimeCntUnit As Single = CSng(Await GetValueAsync(ODList.SpeedControlChangeTime_328F_i))

            ControlText(txtAccelerationLimit, Math.Round(qckStopDec * CntToUnit_A * tVelLmtCountUnit / tSpdChgTimeCntUnit, 3))

        End If

        ' The rounded velocity limit is converted back to counts, divided by 4 and shown in
        ' position units.
        ControlText(txtDistanceLimit, Math.Round(Math.Round(tVelLimit, 3) * UnitToCnt_V / 4 * CntToUnit_P, 3))
        ControlText(lblATVelocityLimitUnit, UnitStr_V)
        ControlText(lblAccerationLimitUnit, UnitStr_A)
        ControlText(lblDistanceLimitUnit, UnitStr_P)

    End Sub

End Class
