' Pushes each edit in the feedback-setup text boxes to a drive object through agent.Write, one
' object per box, usually passing the text as typed. Most encoder-specific writes happen only when
' Revisions.EncoderFeedback is above 4 or 5, depending on the encoder family. The SinCos, resolver
' compensation, IPEFF and servo-loop boxes write without that gate. For a rotary motor,
' single-turn bit-length and interpolation edits are not written directly. Instead they produce a
' motor encoder resolution that is shown in txtMotorEncoderResolution and passed to
' EncoderResolutionCal. Compensation edits also redraw the sine/cosine charts from
' ListSinCosPoints once it holds enough samples.
Imports ComLib
Imports ComLib.ODList

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "SinCos inputs"

    ''' <summary>
    ''' Writes the new sine offset first. The charts are redrawn only once ListSinCosPoints holds at
    ''' least 100 samples (Count &gt; 99). With fewer samples, only the write happens.
    ''' </summary>
    Private Sub txtSineOffsetCompensation_TextChanged()
        agent.Write(SinOffsetComp, txtSineOffsetCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            ' Only series index 1 of each chart is emptied before the redraw, and the other series
            ' are left as they are.
            chartSeriesClear(ChartSinCos, 1)
            chartSeriesClear(ChartSinCosRadius, 1)
            ' Arguments go cosine offset first, then sine offset, gain and phase. Every call in
            ' this file uses that order, so keep it when adding one.
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtCosineOffsetCompensation.Text,
                              txtSineOffsetCompensation.Text,
                              txtGainCompensation.Text,
                              txtPhaseCompensation.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same write-then-redraw pattern as the sine offset handler, applied to the cosine offset
    ''' object.
    ''' </summary>
    Private Sub txtCosineOffsetCompensation_TextChanged()
        agent.Write(CosOffsetComp, txtCosineOffsetCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartSinCos, 1)
            chartSeriesClear(ChartSinCosRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtCosineOffsetCompensation.Text,
                              txtSineOffsetCompensation.Text,
                              txtGainCompensation.Text,
                              txtPhaseCompensation.Text)
        End If
    End Sub

    ''' <summary>
    ''' The gain and phase handlers follow the same pattern. Each of the four rebuilds the chart
    ''' from all four boxes, not only from the one just edited.
    ''' </summary>
    Private Sub txtGainCompensation_TextChanged()
        agent.Write(GainComp, txtGainCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartSinCos, 1)
            chartSeriesClear(ChartSinCosRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtCosineOffsetCompensation.Text,
                              txtSineOffsetCompensation.Text,
                              txtGainCompensation.Text,
                              txtPhaseCompensation.Text)
        End If
    End Sub

    Private Sub txtPhaseCompensation_TextChanged()
        agent.Write(PhaseComp, txtPhaseCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartSinCos, 1)
            chartSeriesClear(ChartSinCosRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtCosineOffsetCompensation.Text,
                              txtSineOffsetCompensation.Text,
                              txtGainCompensation.Text,
                              txtPhaseCompensation.Text)
        End If
    End Sub

    ''' <summary>
    ''' Writes the text unconverted. txtResolverHysteresis writes the same SC_Hysteresis object, so
    ''' whichever box is edited last sets the value.
    ''' </summary>
    Private Sub txtHysteresis_TextChanged()
        agent.Write(SC_Hysteresis, txtHysteresis.Text, False)
    End Sub

#End Region

#Region "Set Motor Encoder Resolution"

    ''' <summary>
    ''' This event occur whenever the user input the value of the txtIPEFF textbox
    ''' The value of the text box will be sent to the IPEFF object of the motor
    ''' </summary>
    Private Sub txtIPEFF_TextChanged()

        agent.Write(IPEFF, txtIPEFF.Text, False)

    End Sub

    ''' <summary>
    ''' This event fires whenever there is a change to the txtInterpolationFactor textbox. 
    ''' It will update the encoder resolution with the change.
    ''' </summary>
    Private Sub txtInterpolationFactor_TextChanged()
        ' The BiSS, Tamagawa and event-limit boxes, and this one, need a revision above 4. The
        ' EnDat, Nikon and resolver interpolation boxes need one above 5. Below the threshold the
        ' edit is ignored.
        If Revisions.EncoderFeedback > 4 Then


            ' For a rotary motor the factor is not written on its own. Instead resolution =
            ' interpolation factor × fundamental cycle count (e.g. 256 × 2048 = 524288), which is
            ' shown and then handed to EncoderResolutionCal.
            If MotTyp = MotorType.Rotary Then
                Dim InterpolationFactor As UInt32 = Convert.ToUInt32(txtInterpolationFactor.Text)
                Dim FundCycCnt As UInt32 = Convert.ToUInt32(txtFundCycCnt.Text)
                ' UInt32 multiplication is overflow-checked in VB, so a product above 4294967295
                ' raises OverflowException. Convert.ToUInt32 throws on empty or non-numeric text.
                Dim TempValue As UInt32 = InterpolationFactor * FundCycCnt

                ' The resolution is put in the text box before EncoderResolutionCal runs, so the
                ' box and the calculation see the same number.
                ControlText(txtMotorEncoderResolution, TempValue)

                EncoderResolutionCal(TempValue)

            Else
                ' For other motor types, Fix truncates toward zero after converting the text, so
                ' "12.7" is written as 12.
                agent.Write(InterpolationFactor, Fix(txtInterpolationFactor.Text), False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only clamps the box to 1..Integer.MaxValue. A new cycle count does not recompute the
    ''' resolution here; that happens on the next interpolation-factor edit.
    ''' </summary>
    Private Sub txtFundCycCnt_TextChanged()
        TextBoxLimiter(txtFundCycCnt, False, False, 1, Integer.MaxValue)
    End Sub

#End Region

#Region "BiSS feedback"


    ''' <summary>
    ''' For a rotary motor the resolution is 2 raised to the single-turn bit length, e.g. 17 bits
    ''' gives 131072 counts. Other motor types write the bit length directly.
    ''' </summary>
    Private Sub txtBissSTBitLen_TextChanged()

        If Revisions.EncoderFeedback > 4 Then
            If MotTyp = MotorType.Rotary Then

                ' The 2 ^ operator yields a Double. ControlText must run first, because the next
                ' call reads the resolution back from the text box rather than reusing the
                ' computed value.
                ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtBissSTBitLen.Text))
                EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))

            Else
                agent.Write(BissSTBitLen, txtBissSTBitLen.Text, False)
            End If
        End If
    End Sub

    Private Sub txtBissMTBitLen_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            ' This and the following BiSS boxes write their text as typed, and only when the
            ' revision is above 4.
            agent.Write(BissMTBitLen, txtBissMTBitLen.Text, False)
        End If
    End Sub

    Private Sub txtBissPosOffset_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissENPosOffset, txtBissPosOffset.Text, False)
        End If
    End Sub

    Private Sub txtBissSTOffset_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissStartExtend, txtBissSTOffset.Text, False)
        End If
    End Sub

    Private Sub txtBissOptionReg_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissOptionReg, txtBissOptionReg.Text, False)
        End If
    End Sub

    Private Sub txtBissBusFreq_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissBusFreqDivider, txtBissBusFreq.Text, False)
        End If
    End Sub

    Private Sub txtBissDelayBitLen_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissDelayMeasurementBitLength, txtBissDelayBitLen.Text, False)
        End If
    End Sub

    Private Sub txtBissCRCBitLen_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissCRCpolyLength, txtBissCRCBitLen.Text, False)
        End If
    End Sub

    Private Sub txtBissErrBitMask_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            ' Only the write is gated. The checkbox refresh below runs for every revision.
            agent.Write(BissERROR_MASK, txtBissErrBitMask.Text, False)
        End If
        ' CUShort accepts 0..65535. Empty, non-numeric or larger text throws InvalidCastException
        ' or OverflowException.
        BissCCheckboxHandler(CUShort(txtBissErrBitMask.Text))
    End Sub

    Private Sub txtBissTimeoutprd_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(BissTimeOutPeriod, txtBissTimeoutprd.Text, False)
        End If
    End Sub

#End Region

#Region "Tamagawa feedback"
    ''' <summary>
    ''' Uses the same rotary rule as the BiSS single-turn length: the resolution is 2 ^ bits, read
    ''' back from the box.
    ''' </summary>
    Private Sub txtTWASTBitLen_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            If MotTyp = MotorType.Rotary Then

                ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtTWASTBitLen.Text))
                EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))

            Else
                agent.Write(TamagawaSTBitLen, txtTWASTBitLen.Text, False)
            End If
        End If
    End Sub
    Private Sub txtTWAMTBitLen_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            ' The remaining Tamagawa boxes write their text as typed when the revision is above 4.
            agent.Write(TamagawaMTBitLen, txtTWAMTBitLen.Text, False)
        End If
    End Sub

    Private Sub txtTWAPosOffset_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(TamagawaENPosOffset, txtTWAPosOffset.Text, False)
        End If
    End Sub

    Private Sub txtTamagawaSTOffset_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(TamagawaStartExtend, txtTamagawaSTOffset.Text, False)
        End If
    End Sub

    Private Sub txtTWAOptReg_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(TamagawaOptionReg, txtTWAOptReg.Text, False)
        End If
    End Sub

    Private Sub txtTWAENID_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            ' The box holds hexadecimal text, so "1A" parses to 26. The value is not written
            ' through agent here; it is passed to KeyInENID instead.
            Dim ENID As UInteger = Convert.ToUInt32(txtTWAENID.Text, 16)
            KeyInENID(ENID)

        End If
    End Sub

    Private Sub txtTWAErrFlagMask_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(TamagawaErrorMask, txtTWAErrFlagMask.Text, False)
        End If
        ' Like the BiSS mask, the CUShort conversion and checkbox update run even when the
        ' revision gate skips the write.
        TAMAGAWACheckboxHandler(CUShort(txtTWAErrFlagMask.Text))
    End Sub

    Private Sub txtTWACfgReg_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(TamagawaCfgReg, txtTWACfgReg.Text, False)
            ' After the register is written, the polarity checkbox is set from bit index 2 of the
            ' same text, keeping it in step with the register.
            CheckBoxChecked(chkInvertPolarity_TAMAGAWA, GetBit(txtTWACfgReg.Text, 2))
        End If
    End Sub

#End Region


#Region "EnDat feedback"
    ''' <summary>
    ''' EnDat needs a revision above 5. The rotary resolution rule is the same 2 ^ bits as for BiSS.
    ''' </summary>
    Private Sub txtEnDAT_STbitLen_TextChanged()
        If Revisions.EncoderFeedback > 5 Then

            If MotTyp = MotorType.Rotary Then
                ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtEnDAT_STbitLen.Text))
                EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))
            Else
                agent.Write(EnDAT_STbitLen, txtEnDAT_STbitLen.Text, False)
            End If


        End If
    End Sub

    Private Sub txtEnDAT_MTbitLen_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            ' The remaining EnDat boxes write their text as typed when the revision is above 5.
            agent.Write(EnDAT_MTbitLen, txtEnDAT_MTbitLen.Text, False)
        End If
    End Sub

    Private Sub txtEnDAT_PosOffset_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDat_ENPosOffset, txtEnDAT_PosOffset.Text, False)
        End If
    End Sub

    Private Sub txtEnDat_STOffset_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDat_STOffset, txtEnDat_STOffset.Text, False)
        End If
    End Sub

    Private Sub txtEnDAT_OptionReg_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDAT_Option, txtEnDAT_OptionReg.Text, False)
        End If
    End Sub

    Private Sub txtEnDAT_BusFreq_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDAT_BusFreq, txtEnDAT_BusFreq.Text, False)
        End If
    End Sub

    Private Sub txtEnDAT_DelayBitLen_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDAT_DelayMeasBitLen, txtEnDAT_DelayBitLen.Text, False)
        End If
    End Sub

    Private Sub txtEnDAT_TimeoutPrd_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(EnDAT_TimeoutPrd, txtEnDAT_TimeoutPrd.Text, False)
        End If
    End Sub
#End Region


#Region "Resolver feedback"
    Private Sub txtResolverOptionRegister_TextChanged()
        ' Parsed as hexadecimal and written as a UInt32 number, unlike most boxes, which pass
        ' text; "FF" becomes 255. There is no revision gate.
        Dim ResoverOptionRegister As UInt32 = Convert.ToUInt32(txtResolverOptionRegister.Text, 16)

        agent.Write(ResolverOptionRegister, ResoverOptionRegister, False)
    End Sub

    ''' <summary>
    ''' Unlike the encoder interpolation handler, there is no MotTyp check here. Any motor type gets
    ''' resolution = factor × txtResolverFundCycCnt, e.g. 4 × 1024 = 4096.
    ''' </summary>
    Private Sub txtResolverInterpolationFactor_TextChanged()

        Dim InterpolationFactor As UInt32 = Convert.ToUInt32(txtResolverInterpolationFactor.Text)

        If Revisions.EncoderFeedback > 5 Then

            Dim FundCycCnt As UInt32 = Convert.ToUInt32(txtResolverFundCycCnt.Text)
            Dim TempValue As UInt32 = InterpolationFactor * FundCycCnt

            ControlText(txtMotorEncoderResolution, TempValue)
            EncoderResolutionCal(TempValue)

        End If

    End Sub

    ''' <summary>
    ''' Writes the same SinOffsetComp object as the SinCos page, so both pages drive one parameter.
    ''' The redraw uses the shared ListSinCosPoints buffer but targets the resolver charts and reads
    ''' the resolver boxes.
    ''' </summary>
    Private Sub txtResolverSineOffsetCompensation_TextChanged()
        agent.Write(SinOffsetComp, txtResolverSineOffsetCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartResolver, 1)
            chartSeriesClear(ChartResolverRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtResolverCosineOffsetCompensation.Text,
                              txtResolverSineOffsetCompensation.Text,
                              txtResolverGainCompensation.Text,
                              txtResolverPhaseCompensation.Text)
        End If
    End Sub

    ''' <summary>
    ''' The cosine, gain and phase resolver handlers repeat this pattern with CosOffsetComp,
    ''' GainComp and PhaseComp.
    ''' </summary>
    Private Sub txtResolverCosineOffsetCompensation_TextChanged()
        agent.Write(CosOffsetComp, txtResolverCosineOffsetCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartResolver, 1)
            chartSeriesClear(ChartResolverRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtResolverCosineOffsetCompensation.Text,
                              txtResolverSineOffsetCompensation.Text,
                              txtResolverGainCompensation.Text,
                              txtResolverPhaseCompensation.Text)
        End If
    End Sub

    Private Sub txtResolverGainCompensation_TextChanged()
        agent.Write(GainComp, txtResolverGainCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartResolver, 1)
            chartSeriesClear(ChartResolverRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                             txtResolverCosineOffsetCompensation.Text,
                             txtResolverSineOffsetCompensation.Text,
                             txtResolverGainCompensation.Text,
                             txtResolverPhaseCompensation.Text)
        End If
    End Sub

    Private Sub txtResolverPhaseCompensation_TextChanged()
        agent.Write(PhaseComp, txtResolverPhaseCompensation.Text, False)
        If ListSinCosPoints.Count > 99 Then
            chartSeriesClear(ChartResolver, 1)
            chartSeriesClear(ChartResolverRadius, 1)
            SinCosChartUpdate(ListSinCosPoints.ToArray,
                              txtResolverCosineOffsetCompensation.Text,
                              txtResolverSineOffsetCompensation.Text,
                              txtResolverGainCompensation.Text,
                              txtResolverPhaseCompensation.Text)

        End If
    End Sub

    Private Sub txtResolverClockPhase1_TextChanged()
        ' Scaled as value × 65536 × 0.01, so 25 becomes 16384 and 100 becomes 65536. CDbl throws
        ' on non-numeric text.
        agent.Write(ClockPhase, CDbl(txtResolverClockPhase1.Text) * 65536 * 0.01, False)
    End Sub

    Private Sub txtResolverHysteresis_TextChanged()
        agent.Write(SC_Hysteresis, txtResolverHysteresis.Text, False)
    End Sub

    ''' <summary>
    ''' Same computation as txtResolverInterpolationFactor_TextChanged, but gated at a revision
    ''' above 4 rather than above 5.
    ''' </summary>
    Private Sub UpdateResolverEncoderResolution()
        If Revisions.EncoderFeedback > 4 Then
            Dim InterpolationFactor As UInt32 = Convert.ToUInt32(txtResolverInterpolationFactor.Text)
            Dim FundCycCnt As UInt32 = Convert.ToUInt32(txtResolverFundCycCnt.Text)
            Dim TempValue As UInt32 = InterpolationFactor * FundCycCnt

            ControlText(txtMotorEncoderResolution, TempValue)
            EncoderResolutionCal(TempValue)
        End If
    End Sub

    Private Sub txtResolverFundCycCnt_TextChanged()
        ' Clamps only, matching txtFundCycCnt. The resolution is not recomputed here.
        TextBoxLimiter(txtResolverFundCycCnt, False, False, 1, Integer.MaxValue)
    End Sub

    Private Sub txtResolverClockPhase2_TextChanged()
        ' Writes the same ClockPhase object with the same scaling as the first clock-phase box, so
        ' whichever box changes last wins.
        agent.Write(ClockPhase, CDbl(txtResolverClockPhase2.Text) * 65536 * 0.01, False)
    End Sub
#End Region

#Region "Nikon Feedback"

    ''' <summary>
    ''' Nikon needs a revision above 5. A rotary motor gets resolution = 2 ^ bits; other motor types
    ''' write the bit length.
    ''' </summary>
    Private Sub txtNikonSTBitLen_TextChanged()
        If Revisions.EncoderFeedback > 5 Then

            If MotTyp = MotorType.Rotary Then
                ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtNikonSTBitLen.Text))
                EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))
            Else

                agent.Write(NikonSTBitLen, txtNikonSTBitLen.Text, False)

            End If
        End If
    End Sub

    Private Sub txtNikonMTBitLen_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(NikonMTBitLen, txtNikonMTBitLen.Text, False)
        End If
    End Sub

    Private Sub txtNikonTimingStrap_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(NikonTimingStrap, txtNikonTimingStrap.Text, False)
        End If
    End Sub

    Private Sub txtNikonOptionReg_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(NikonOptionReg, txtNikonOptionReg.Text, False)
        End If
    End Sub

    Private Sub txtNikonErrBitMask_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            agent.Write(NikonErrBitMask, txtNikonErrBitMask.Text, False)
        End If
        ' CUInt allows 0..4294967295, wider than the CUShort used for BiSS and Tamagawa. This runs
        ' regardless of revision.
        NikonCheckboxHandler(CUInt(txtNikonErrBitMask.Text))
    End Sub

    Private Sub txtNikonOTPLim_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            ' Quantizes the limit to steps of 0.25. The entry ×100 is rounded by CLng (halves go
            ' to even), integer-divided by 25, and that step count is written. For example, 1.3
            ' gives 130, then 5.
            Dim temp As Single = Single.Parse(txtNikonOTPLim.Text) * 100
            temp = CLng(temp) \ 25
            agent.Write(NikonOTPLimit, temp, False)
            ' Converting back (×25, then /100) shows the value actually sent, e.g. 1.25.
            ' Re-entering 1.25 gives 125, then 5, then 1.25 again, so the box settles.
            temp *= 25
            temp /= 100
            ControlText(txtNikonOTPLim, temp)

        End If
    End Sub
    Private Sub txtNikonSTOffset_TextChanged()
        If Revisions.EncoderFeedback > 5 Then
            ' Written as typed when the revision is above 5.
            agent.Write(Nikon_STOffset, txtNikonSTOffset.Text, False)

        End If
    End Sub

#End Region

#Region "Commond Feedback"

    ''' <summary>
    ''' The event-limit boxes write their text as typed when the revision is above 4, with no
    ''' motor-type branch.
    ''' </summary>
    Private Sub txtEvtLimitQuadPhsErr_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(EvtLimitQuadPhsErr, txtEvtLimitQuadPhsErr.Text, False)

        End If
    End Sub

    Private Sub txtEvtLimitBusBusy_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(EvtLimitBusBusy, txtEvtLimitBusBusy.Text, False)

        End If
    End Sub

    Private Sub txtEvtLimitChkSum_TextChanged()
        If Revisions.EncoderFeedback > 4 Then
            agent.Write(EvtLimitChkSumErr, txtEvtLimitChkSum.Text, False)

        End If
    End Sub

#End Region


#Region "ServoLoop"

    ''' <summary>
    ''' The servo-loop option and gains are written on every edit, with no revision gate or
    ''' conversion of the text.
    ''' </summary>
    Private Sub txtServoLoopOptionReg_TextChanged()
        agent.Write(ServoLoopOption, txtServoLoopOptionReg.Text, False)

    End Sub

    Private Sub txtServoLoopKp_TextChanged()
        agent.Write(ServoLoopKp, txtServoLoopKp.Text, False)

    End Sub

    Private Sub txtServoLoopKi_TextChanged()
        agent.Write(ServoLoopKi, txtServoLoopKi.Text, False)

    End Sub

    Private Sub txtServoLoopKd_TextChanged()
        agent.Write(ServoLoopKd, txtServoLoopKd.Text, False)
    End Sub

#End Region


End Class
