' Fills the sin/cos and BiSS encoder settings controls on this form from awaited task results.
' Every write goes through ModuleCrossThreads, so a control can be updated from whichever thread
' resumes after an await. Each helper awaits its values one at a time in a fixed order, updating
' one control per value. Both helpers read flags from the same Task_CfgReg result: bits 0 and 1
' for sin/cos, and bit 2 for BiSS.
Partial Public Class SettingFeedback
    Inherits Form
    Implements IActivate

#Region "Auxiliary function for frequently functions"

    ''' <summary>
    ''' Because this is an Async Sub, the caller cannot await it and carries on once the first await
    ''' is pending. Each later control waits for all the earlier tasks to finish.
    ''' </summary>
    Private Async Sub fillInSinCos()
        Dim regValue As UInteger

        '' Config Register Sin/Cos
        regValue = CUInt(Await Me.Task_Option_Register)
        ' Shows the register as lowercase hex, so 255 appears as "0xff". CLng widens the UInteger
        ' before Convert.ToString formats it in base 16.
        ModuleCrossThreads.ControlText( _
            txtOptionRegister, _
            "0x" & Convert.ToString(CLng(regValue), 16))
        ' Unlike the option register, this value is shown in decimal.
        regValue = CUInt(Await Me.Task_Interpolation_Factor)
        ModuleCrossThreads.ControlText( _
            txtInterpolationFactor, _
            CStr(regValue))
        ModuleCrossThreads.ControlText( _
            txtFundCycCnt, _
            CStr(Await Me.Task_Fundemental_Cycle_Cnt))
        ModuleCrossThreads.ControlText( _
            txtSineOffsetCompensation, _
            CStr(Await Me.Task_Sine_Offset_Compensation))
        ModuleCrossThreads.ControlText( _
            txtCosineOffsetCompensation, _
            CStr(Await Me.Task_Cosine_Offset_Compensation))
        ModuleCrossThreads.ControlText( _
            txtGainCompensation, _
            CStr(Await Me.Task_Gain_Compensation))
        ModuleCrossThreads.ControlText( _
            txtPhaseCompensation, _
            CStr(Await Me.Task_Phase_Compensation))
        ModuleCrossThreads.ControlText( _
            txtHysteresis, _
            CStr(Await Me.Task_Hysteresis))

        '' Config Register
        ModuleCrossThreads.CheckBoxChecked( _
            chkInvertPolarity_SinCos, _
            GetBit(Await Me.Task_CfgReg, 0))
        ' Awaits Task_CfgReg again. Bit 0 sets the invert-polarity box and bit 1 sets the
        ' invert-index box.
        ModuleCrossThreads.CheckBoxChecked( _
            chkInvertIndex_SinCos, _
            GetBit(Await Me.Task_CfgReg, 1))

    End Sub

    ''' <summary>
    ''' Every value here is shown in decimal through CStr, including the BiSS option register.
    ''' Polarity comes from bit 2 of the shared config register.
    ''' </summary>
    Private Async Sub fillInBissUni()
        ModuleCrossThreads.ControlText( _
            txtBissSTBitLen, _
            CStr(Await Me.Task_Absolute_SerialAbsSTBitLen))
        ModuleCrossThreads.ControlText( _
            txtBissMTBitLen, _
            CStr(Await Me.Task_Absolute_SerialAbsMTBitLen))
        ModuleCrossThreads.ControlText( _
            txtBissPosOffset, _
            CStr(Await Me.Task_Absolute_AbsoluteEncoderOffset))
        ModuleCrossThreads.ControlText( _
            txtBissSTOffset, _
            CStr(Await Me.Task_Absolute_AbsoluteSTOffset))
        ModuleCrossThreads.ControlText( _
            txtBissOptionReg, _
            CStr(Await Me.Task_BiSSC_OptionReg))
        ModuleCrossThreads.ControlText( _
            txtBissBusFreq, _
            CStr(Await Me.Task_BiSSC_BusFrequency))
        ModuleCrossThreads.ControlText( _
            txtBissDelayBitLen, _
            CStr(Await Me.Task_BiSSC_DelayBitLen))
        ModuleCrossThreads.ControlText( _
            txtBissCRCBitLen, _
            CStr(Await Me.Task_BiSSC_CRCBitLen))
        ModuleCrossThreads.ControlText( _
            txtBissErrBitMask, _
            CStr(Await Me.Task_BiSSC_ErrBitMask))
        ModuleCrossThreads.ControlText( _
            txtBissTimeoutprd, _
            CStr(Await Me.Task_BiSSC_Timeout))

        '' Config Register
        ModuleCrossThreads.CheckBoxChecked( _
            chkInvertPolarity_Biss, _
            GetBit(Await Me.Task_CfgReg, 2))
    End Sub
#End Region

End Class
