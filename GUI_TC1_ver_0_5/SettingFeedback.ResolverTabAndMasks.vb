' Manages the resolver tab and the encoder and diagnostic checkboxes of the feedback settings
' form. Entering the resolver tab's second page resets the chart and record buttons, and leaving
' it stops recording and clears recordingFlag. Each checkbox handler reads a device register with
' GetValueAsync, changes one bit with SetBit, writes the result back through agent.Write, then
' refreshes the related controls. The resolver clock phase shown on both paths is the raw value
' scaled to a percentage of 65536.
Imports ComLib
Imports System.Threading
Partial Public Class SettingFeedback
    Inherits Form

    ' *****************************************************************************************************************************
    ' RESOLVER SELECTION TAB
    ' *****************************************************************************************************************************
#Region "RESOLVER TAB SELECTION"

    Private Async Sub tbcResolver_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcResolver.SelectedIndexChanged

        ' Only the page at index 1 sets up recording; any other page shuts recording down.
        If tabControlSelectedIndex(tbcResolver) = 1 Then
            ' The read is started before the chart and button setup and awaited at the end, so the
            ' device read overlaps the UI work.
            Dim Task_Clock_Phase = GetValueAsync(ODList.RESOLVER_CLOCK_PHASE)

            ' Set chart axis max min
            Me.ChartResolver.ChartAreas(0).AxisX.Maximum = 4096
            Me.ChartResolver.ChartAreas(0).AxisX.Minimum = -4096
            Me.ChartResolver.ChartAreas(0).AxisY.Maximum = 4096
            Me.ChartResolver.ChartAreas(0).AxisY.Minimum = -4096

            ' The point (-4097, -4097) is just outside the ±4096 axis limits set above.
            chartSeriesAddXY(Me.ChartResolver, -4097, -4097, 0)

            ' On entry, only Start Record is enabled.
            ControlEnabled(btnResolverStartRecord, True)
            ControlEnabled(btnResolverCalculate, False)
            ControlEnabled(btnResolverStop, False)
            ControlEnabled(btnResolverSaveFile, False)

            ' Example: a raw phase of 32768 gives 32768 / 65536 * 100 = 50.
            ControlText(txtResolverClockPhase2, Math.Round(Await Task_Clock_Phase / 65536 * 100))
        Else
            ' Check recording status
            Dim Task_Clock_Phase = GetValueAsync(ODList.RESOLVER_CLOCK_PHASE)
            ' Stop recording Heartbeat
            Call StopRecording(500)
            ' After StopRecording(500), recordingFlag is cleared atomically, and its previous
            ' value goes into recordingStatus.
            Dim recordingStatus = Interlocked.Exchange(recordingFlag, False)

            ' This path writes to txtResolverClockPhase1, while the entry path writes to
            ' txtResolverClockPhase2.
            ControlText(txtResolverClockPhase1, Math.Round(Await Task_Clock_Phase / 65536 * 100))
        End If
    End Sub

#End Region


    ' *****************************************************************************************************************************
    ' SSI TAB
    ' *****************************************************************************************************************************

#Region "SSI"

    Private Async Sub BissCCheckBox_Click(sender As Object, e As EventArgs)
        Dim Biss1 = DirectCast(sender, CheckBox)
        Dim err_cfg As UShort = Await GetValueAsync(ODList.U_CONFIG_ENCODER_REG_CW)
        Dim temp As Object = err_cfg
        ' The bit index comes from the checkbox Tag, so one handler can serve several checkboxes.
        ' The register goes through an Object variable for SetBit and is then converted back.
        SetBit(temp, Biss1.Tag, Biss1.Checked)
        err_cfg = CType(temp, UShort)
        ' The new value is written, passed to BissCCheckboxHandler, and shown in decimal. For
        ' example, setting bit 3 on 0 shows 8.
        agent.Write(ODList.U_CONFIG_ENCODER_REG_CW, err_cfg, False)
        Call BissCCheckboxHandler(err_cfg)
        ControlText(Me.txtBissErrBitMask, CStr(err_cfg))
    End Sub

    Private Async Sub TamagawaCheckBox_Click(sender As Object, e As EventArgs)
        Dim Tamagawa1 = DirectCast(sender, CheckBox)
        Dim err_cfg As UShort = Await GetValueAsync(ODList.U_CONFIG_TWA_ERROR_COMMAND_REGISTER_EXTERNAL)
        Dim temp As Object = err_cfg
        SetBit(temp, Tamagawa1.Tag, Tamagawa1.Checked)
        err_cfg = CType(temp, UShort)
        agent.Write(ODList.U_CONFIG_TWA_ERROR_COMMAND_REGISTER_EXTERNAL, err_cfg, False)
        Call TAMAGAWACheckboxHandler(err_cfg)
        ControlText(Me.txtTWAErrFlagMask, CStr(err_cfg))
    End Sub

    Private Async Sub NikonCheckBox_Click(sender As Object, e As EventArgs)
        Dim Nikon1 = DirectCast(sender, CheckBox)
        ' This EnDat register is held as a 32-bit UInteger, while the BiSS and Tamagawa masks are
        ' 16-bit.
        Dim err_cfg As UInteger = Await GetValueAsync(ODList.U_CONFIG_ENDAT_22_CONF_REGISTER)
        Dim temp As Object = err_cfg
        SetBit(temp, Nikon1.Tag, Nikon1.Checked)
        err_cfg = CType(temp, UInteger)

        agent.Write(ODList.U_CONFIG_ENDAT_22_CONF_REGISTER, err_cfg, False)
        Call NikonCheckboxHandler(err_cfg)
        ControlText(Me.txtNikonErrBitMask, CStr(err_cfg))
    End Sub

    Private Async Sub chkInvertPolarity_AB_Click(sender As Object, e As EventArgs) Handles chkInvertPolarity_AB.Click
        ' Task_CfgReg is a shared field that each invert handler reassigns before awaiting it.
        Task_CfgReg = GetValueAsync(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS)

        Dim invRDC2 = DirectCast(sender, CheckBox)
        Dim cfgReg As UShort = Await Task_CfgReg
        Dim temp As Object = cfgReg
        ' Bit 0 is the same bit that chkInvertPolarity_SinCos sets, so both checkboxes write one
        ' register bit.
        SetBit(temp, 0, invRDC2.Checked)
        cfgReg = CType(temp, UShort)
        agent.Write(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS, cfgReg, False)
        ' Show warning
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub

    Private Async Sub chkInvertIndex_AB_Click(sender As Object, e As EventArgs) Handles chkInvertIndex_AB.Click
        Task_CfgReg = GetValueAsync(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS)

        Dim invNullC = DirectCast(sender, CheckBox)
        Dim cfgReg As UShort = Await Task_CfgReg
        Dim temp As Object = cfgReg
        ' Bit 1 holds the index inversion, and this handler shows no warning.
        SetBit(temp, 1, invNullC.Checked)
        cfgReg = CType(temp, UShort)
        agent.Write(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS, cfgReg, False)
    End Sub

    Private Async Sub chkInvertPolarity_SinCos_Click(sender As Object, e As EventArgs) Handles chkInvertPolarity_SinCos.Click
        Task_CfgReg = GetValueAsync(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS)

        Dim invRDC2 = DirectCast(sender, CheckBox)
        Dim cfgReg As UShort = Await Task_CfgReg
        Dim temp As Object = cfgReg
        SetBit(temp, 0, invRDC2.Checked)
        cfgReg = CType(temp, UShort)
        ' After the write, the polarity safety warning is shown, as in the A/B handler.
        agent.Write(ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS, cfgReg, False)
        ' Show warning
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub

#End Region
End Class
