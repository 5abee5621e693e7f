' Runs the feedback page of the value-change wizard: the user picks an encoder type, unlocks the
' value panels with Next, fills the new-unit boxes with Rescale, and writes everything through
' agent with Apply. ShowPage(SettingFeedback) has to run first, because it copies the current unit
' factors into the Ori_ fields that Rescale uses and then calls the loaders. Apply writes the
' resolution and pole pitch, then the encoder parameters, then the modulo limits and the FBarray
' values converted to counts. After each modulo and rescaled write it waits on stepEvent, which
' agent_WriteOK and agent_ErrorMessage set. The New_ and Ori_ factors, FBarray and stepEvent are
' shared with the rest of the partial class.
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator
Imports System.Math
Imports System.Threading

Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    Private Sub btn_FB_Next_Click(sender As Object, e As EventArgs) Handles btn_FB_Next.Click
        ' The combo's displayed text, not its index, picks the encoder type, and text that matches
        ' no case leaves sel at its AB default. Here sel only decides whether the modulo fields
        ' open.
        Dim index As Integer = ComboBoxSelectedIndex(cbb_FB_EncoderType)
        Dim sel As EncFdbType = EncFdbType.AB
        Select Case ComboBoxGetItem(cbb_FB_EncoderType, index)
            Case "Incremental A/B"
                sel = EncFdbType.AB
            Case "Sine/Cosine"
                sel = EncFdbType.SinCos
            Case "BiSS-C"
                sel = EncFdbType.BiSSUni
            Case "Tamagawa"
                sel = EncFdbType.TAMAGAWA
            Case "EnDat"
                sel = EncFdbType.EnDAT

            Case "Resolver"
                sel = EncFdbType.Resolver
            Case "Nikon"
                sel = EncFdbType.Nikon

            Case Else
                'do nothing
        End Select

        ' The encoder choice is locked while the value panels are unlocked, so the selection stays
        ' fixed while dependent values are edited. btn_FB_Back_Click reverses these three calls.
        ControlEnabled(gb_FB_top, False)
        ControlEnabled(pnl_FB_mid, True)
        ControlEnabled(pnl_FB_bottom, True)

        ' Linear motors never get modulo limits. Rotary motors get them only for A/B, Sine/Cosine
        ' or Resolver, the same three cases btn_FB_Apply_Click uses to decide whether to write
        ' ModuloMax_P0 and ModuloMin_P0.
        If ModuleUnit.MotTyp = MotorType.Linear Then
            ControlEnabled(txt_FB_NewModuloMax, False)
            ControlEnabled(txt_FB_NewModuloMin, False)
        ElseIf ModuleUnit.MotTyp = MotorType.Rotary AndAlso (sel = EncFdbType.AB OrElse sel = EncFdbType.SinCos OrElse sel = EncFdbType.Resolver) Then
            ControlEnabled(txt_FB_NewModuloMax, True)
            ControlEnabled(txt_FB_NewModuloMin, True)
        Else
            ControlEnabled(txt_FB_NewModuloMax, False)
            ControlEnabled(txt_FB_NewModuloMin, False)
        End If
    End Sub
    ''' <summary>
    ''' Binds each new-value text box to its actions and bounds. Every numeric bound here is
    ''' evaluated once, when this runs, from the current New_cntToUnit factors and current text box
    ''' contents. The bounds therefore reflect the new units only if those factors are set before
    ''' the call.
    ''' </summary>
    Private Sub SetFeedbackDataChangedTextboxBinder()
        'lin
        TextBoxBinder(txt_FB_NewResolution, Sub() ApplyNewResolution(), Sub() SetFeedbackNewResolution(txt_FB_NewResolution.Text), False)
        TextBoxBinder(txt_FB_NewPolepitch, Sub() ApplyNewPolepitch(), Sub() LimitNewPolepitch(), False)
        TextBoxBinder(txt_FB_NewModuloMax, Sub()
                                           End Sub, Sub() LimitNewModuloMax(), False)
        TextBoxBinder(txt_FB_NewModuloMin, Sub()
                                           End Sub, Sub() LimitNewModuloMin(), False)

        'pls
        TextBoxBinder(txt_FB_NewOverPosFaultLimit, Sub()
                                                   End Sub, True, True, -2147483638 * New_cntToUnitP, 2147483637 * New_cntToUnitP, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewUnderPosFaultLimit, Sub()
                                                    End Sub, True, True, -2147483638 * New_cntToUnitP, 2147483637 * New_cntToUnitP, Nothing, "NaN", False)

        'vel
        TextBoxBinder(txt_FB_NewMotorRatedSpeed, Sub() LimitNewProfileVelocityByRatedSpeed(), Sub()
                                                                                       End Sub, True)
        ' Rated speed is capped by the over-velocity protection value when that text is numeric
        ' and nonzero. Zero or non-numeric text falls back to 2147483647 counts in velocity units.
        ' For example, a protection value of 3000 gives rated speed the range 1 × New_cntToUnitV
        ' to 3000.
        If IsNumeric(txt_FB_NewOverVelocityProtect.Text) AndAlso CDbl(txt_FB_NewOverVelocityProtect.Text) <> 0 Then
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, txt_FB_NewOverVelocityProtect.Text)
        Else
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV)
        End If
        ' The lower bound of 0 lets over-velocity protection be zero, which the rated-speed
        ' limiter above treats as no cap. The other velocity boxes start at 1 count instead.
        TextBoxBinder(txt_FB_NewOverVelocityProtect, Sub() LimitNewMotorRatedSpeed(), False, True, 0, 2147483647 * New_cntToUnitV, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewQuickStopDec, Sub() LimitNewProfileAccDec(), False, True, 1 * New_cntToUnitA, 2147483647 * New_cntToUnitA, Nothing, "NaN", False)

        ' Motor stuck velocity is the only box bounded by the unsigned 32-bit range, 0 to
        ' 4294967295 counts.
        TextBoxBinder(txt_FB_NewMotorStuckVel, Sub()
                                               End Sub, False, True, 0 * New_cntToUnitV, 4294967295 * New_cntToUnitV, Nothing, "NaN", False)

        'home
        TextBoxBinder(txt_FB_NewHomeSpeedSwitch, Sub()
                                                 End Sub, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewHomeSpeedIndex, Sub()
                                                End Sub, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewHomeAcc, Sub()
                                         End Sub, False, True, 1 * New_cntToUnitA, 2147483647 * New_cntToUnitA, Nothing, "NaN", False)

        'profile
        TextBoxBinder(txt_FB_NewProfileVelocity, Sub()
                                                 End Sub, Sub() LimitNewProfileVelocity(), True)

        ' The profile acceleration and deceleration ceilings are the quick-stop deceleration text
        ' as it stands when this runs. btn_FB_Rescale_Click re-applies the same ceiling after it
        ' rescales quick-stop deceleration.
        TextBoxBinder(txt_FB_NewProfileAcc, Sub()
                                            End Sub, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewProfileDec, Sub()
                                            End Sub, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text, Nothing, "NaN", False)
    End Sub
    Private Sub LoadFeedbackUnit()
        ' The control-function revision decides the resolution labels. Above 5 they are counts per
        ' revolution with pole pairs, or counts per meter with millimetres. Older revisions show
        ' micrometres and millimetres whatever the motor type. btn_FB_Apply_Click branches on the
        ' same threshold.
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            If ModuleUnit.MotTyp = MotorType.Rotary Then
                ControlText(lbl_FB_ResolutionUnit, "cnts/rev")
                ControlText(lbl_FB_PolepitchUnit, "pair/rev")
            Else
                ControlText(lbl_FB_ResolutionUnit, "cnts/m")
                ControlText(lbl_FB_PolepitchUnit, "mm")
            End If
        Else
            ControlText(lbl_FB_ResolutionUnit, "um")
            ControlText(lbl_FB_PolepitchUnit, "mm")
        End If

        ' The limit, velocity and acceleration labels take the position, velocity and acceleration
        ' unit strings, matching the P, V and A factors used to bound and convert those boxes.
        ControlText(lbl_FB_OverPosFaultLimitUnit, UnitStr_P)
        ControlText(lbl_FB_UnderPosFaultLimitUnit, UnitStr_P)

        ControlText(lbl_FB_OverVelocityProtectUnit, UnitStr_V)
        ControlText(lbl_FB_MotorRatedSpeedUnit, UnitStr_V)
        ControlText(lbl_FB_MotorStuckVelUnit, UnitStr_V)
        ControlText(lbl_FB_QuickStopDecUnit, UnitStr_A)

        ControlText(lbl_FB_HomeSpeedSwitchUnit, UnitStr_V)
        ControlText(lbl_FB_HomeSpeedIndexUnit, UnitStr_V)
        ControlText(lbl_FB_HomeAccUnit, UnitStr_A)

        ControlText(lbl_FB_ProfileVelocityUnit, UnitStr_V)
        ControlText(lbl_FB_ProfileAccUnit, UnitStr_A)
        ControlText(lbl_FB_ProfileDecUnit, UnitStr_A)
    End Sub

    Private Sub btn_FB_Back_Click(sender As Object, e As EventArgs) Handles btn_FB_Back.Click
        ControlEnabled(gb_FB_top, True)
        ControlEnabled(pnl_FB_mid, False)
        ControlEnabled(pnl_FB_bottom, False)
    End Sub

    ''' <summary>
    ''' Writes the new resolution and pole pitch, the encoder parameters and the rescaled values in
    ''' counts, then hides the page. Each rescaled write waits up to 50 ms for agent_WriteOK.
    ''' </summary>
    Private Async Sub btn_FB_Apply_Click(sender As Object, e As EventArgs) Handles btn_FB_Apply.Click
        ' The encoder text read here, not sel from btn_FB_Next_Click, chooses both the parameter
        ' writes and the modulo writes.
        Dim selectedEncoder As String = ComboBoxGetItem(cbb_FB_EncoderType, ComboBoxSelectedIndex(cbb_FB_EncoderType))
        ' A change of encoder type writes 0 to the interface control first, as the motor page does.
        If txt_FB_OriEncoderType.Text <> selectedEncoder Then
            agent.Write(ComLib.ODList.InterfaceControl1, 0, False)
        End If
        If Revisions.ControlFunction > 5 Then
            ' CUInt throws on text that is not a number within the UInt32 range, and it rounds a
            ' fractional value to a whole count. A throw here comes after the interface-control
            ' write above.
            Dim newResolutionValue As UInt32 = CUInt(txt_FB_NewResolution.Text)
            ' Values above 2147483647 are written as Integer.MaxValue.
            Dim resolutionCnt As Integer = IIf(newResolutionValue > 2147483647, Integer.MaxValue, newResolutionValue)
            If MotTyp = MotorType.Rotary Then
                ' Multiplier / divisor is resolution / pole pairs, as SettingFeedback writes them.
                agent.Write(ComLib.ODList.FeedBackLinearMultiplierValue, resolutionCnt, False)
                agent.Write(ComLib.ODList.FeedBackLinearDivisorValue, txt_FB_NewPolepitch.Text, False)
                agent.Write(ComLib.ODList.MCP1_MS_CntPerRevolution, resolutionCnt, False)
                ChangeRotaryResolution(newResolutionValue)
            Else
                ' A linear axis stores the resolution as counts per meter, with the same
                ' Integer.MaxValue cap.
                agent.Write(ComLib.ODList.MCP1_MS_CntPerMeter, resolutionCnt, False)
                ChangeLinearResolution(newResolutionValue)
                ' The linear counts per pitch are pitch × resolution / 1000, written as a fraction
                ' with a power-of-ten divisor: 32.5 becomes 325 / 10. The numerator is capped at
                ' 2147483647.
                Dim pitchCountsText As String = (Val(txt_FB_NewPolepitch.Text) * newResolutionValue / 1000).ToString()
                Dim pitchNumerator As UInt32 = 1
                Dim pitchDenominator As UInt32 = 1
                If pitchCountsText.Contains(".") Then
                    ' decimalDigits starts as the number of characters after the point. It drops
                    ' until at most nine digits remain and the scaled value fits in an Int32, so
                    ' 10^decimalDigits always fits the UInt32 denominator. For 123456.789, three
                    ' digits give 123456789 / 1000. For 5000000000.5 the count falls to 0, the
                    ' denominator is 1 and the numerator is capped.
                    Dim decimalDigits As Integer = pitchCountsText.Length - (pitchCountsText.IndexOf(".") + 1)
                    Do While decimalDigits > 0 AndAlso (decimalDigits > 9 OrElse CDbl(pitchCountsText) * Pow(10, decimalDigits) > 2147483647)
                        decimalDigits -= 1
                    Loop
                    pitchDenominator = CUInt(Pow(10, decimalDigits))
                    If CDbl(pitchCountsText) * pitchDenominator > 2147483647 Then
                        pitchNumerator = 2147483647
                    Else
                        ' CUInt rounds the scaled value, so digits the loop dropped round the last
                        ' kept digit instead of truncating it.
                        pitchNumerator = CUInt(CDbl(pitchCountsText) * pitchDenominator)
                    End If
                ElseIf Val(pitchCountsText) > 2147483647 Then
                    pitchNumerator = 2147483647
                Else
                    ' A whole result is written over a denominator of 1. For example, pitch 1.5
                    ' with 1000000 counts per meter gives 1500, written as 1500 / 1.
                    pitchNumerator = CUInt(Val(pitchCountsText))
                End If
                agent.Write(ComLib.ODList.FeedBackLinearMultiplierValue, pitchNumerator, False)
                agent.Write(ComLib.ODList.FeedBackLinearDivisorValue, pitchDenominator, False)
            End If
        Else
            ' Older revisions hold the resolution times 1000 and the pole pitch in resolution
            ' units, so the pitch is converted with the old resolution and back with the new one.
            Dim oldPolePitch As Single = Await GetValueAsync(ComLib.ODList.P03_02_Module_Quick_Shift)
            Dim oldResolutionValue As UInt32 = Await GetValueAsync(ComLib.ODList.P03_01_Linear_Encoder_Resolution)
            ' Example: a stored resolution of 5000 and a pitch of 6000 give 5 × 6000 = 30000. A
            ' new resolution text of 2 is stored as 2000, and the pitch is written as 30000 / 2 =
            ' 15000.
            oldPolePitch = oldResolutionValue / 1000 * oldPolePitch
            oldResolutionValue = CUInt(CDbl(txt_FB_NewResolution.Text) * 1000)
            agent.Write(ComLib.ODList.P03_01_Linear_Encoder_Resolution, oldResolutionValue, False)
            agent.Write(ComLib.ODList.P03_02_Module_Quick_Shift, oldPolePitch / (oldResolutionValue / 1000), False)
        End If
        ' The encoder parameters are written before the encoder type, so the type changes last.
        Select Case selectedEncoder
            Case "Incremental A/B"
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.AB, False)
            Case "Sine/Cosine"
                agent.Write(ComLib.ODList.Interpolation_Factor, txt_FB_SinCosInterpolationFactor.Text, False)
                agent.Write(ComLib.ODList.Fundemental_Cycle_Cnt, txt_FB_SinCosFundCycCnt.Text, False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.SinCos, False)
            Case "BiSS-C"
                agent.Write(ComLib.ODList.Absolute_SerialAbsSTBitLen, txt_FB_BissSTBitLen.Text, False)
                agent.Write(ComLib.ODList.Absolute_SerialAbsMTBitLen, txt_FB_BissMTBitLen.Text, False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.BiSSUni, False)
            Case "Tamagawa"
                agent.Write(ComLib.ODList.Absolute_SerialAbsSTBitLen, txt_FB_TamagawaSTurnBitLen.Text, False)
                agent.Write(ComLib.ODList.Absolute_SerialAbsMTBitLen, txt_FB_TamagawaMTurnBitLen.Text, False)
                ' Base-16 parsing accepts the "0x" prefix.
                agent.Write(ComLib.ODList.TAMAGAWA_ENID, Convert.ToUInt32(txt_FB_TamagawaENID.Text, 16), False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.TAMAGAWA, False)
            Case "EnDat"
                agent.Write(ComLib.ODList.Absolute_SerialAbsSTBitLen, txt_FB_EnDatSTurnBitLen.Text, False)
                agent.Write(ComLib.ODList.Absolute_SerialAbsMTBitLen, txt_FB_EnDatMTurnBitLen.Text, False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.EnDAT, False)
            Case "Resolver"
                agent.Write(ComLib.ODList.Interpolation_Factor, txt_FB_ResolverInterpolationFactor.Text, False)
                agent.Write(ComLib.ODList.Fundemental_Cycle_Cnt, txt_FB_ResolverFundCycleCnt.Text, False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.Resolver, False)
            Case "Nikon"
                agent.Write(ComLib.ODList.Absolute_SerialAbsSTBitLen, txt_FB_NikonSTBitLen.Text, False)
                agent.Write(ComLib.ODList.Absolute_SerialAbsMTBitLen, txt_FB_NikonMTBitLen.Text, False)
                ' The selected index maps back to a type key in NikonList's Keys order.
                agent.Write(ComLib.ODList.Nikon_Type, SettingFeedback.NikonList.Keys.ElementAtOrDefault(ComboBoxSelectedIndex(cbb_FB_NikonType)), False)
                agent.Write(ComLib.ODList.EncoderRegister, EncFdbType.Nikon, False)
        End Select
        ' Modulo limits are written only for rotary motors with A/B, Sine/Cosine or Resolver
        ' feedback, the cases btn_FB_Next_Click leaves them editable.
        If MotTyp = MotorType.Rotary AndAlso (selectedEncoder = "Incremental A/B" OrElse selectedEncoder = "Sine/Cosine" OrElse selectedEncoder = "Resolver") Then
            ' Fix drops the fraction toward zero, so 359.9 is written as 359.
            agent.Write(ComLib.ODList.ModuloMax_P0, Fix(txt_FB_NewModuloMax.Text), False)
            ' Each wait ends when agent_WriteOK or agent_ErrorMessage sets stepEvent for this
            ' index, or after 50 ms. The result of WaitOne is not checked, so the next write
            ' follows either way.
            stepEvent.WaitOne(50)
            agent.Write(ComLib.ODList.ModuloMin_P0, Fix(txt_FB_NewModuloMin.Text), False)
            stepEvent.WaitOne(50)
        End If
        ' Values go back to counts with the New_unitToCnt factors, truncated toward zero by Fix.
        Dim rescaled As ComLib.ODList() = {ComLib.ODList.OverPositiveFaultLimit_P0, ComLib.ODList.OverNegativeFaultLimit_P0, ComLib.ODList.OverVelocit_ProtectP0, ComLib.ODList.QuickStopDec, ComLib.ODList.MotorMalVelP0, ComLib.ODList.MotorRatedSpeedP0, ComLib.ODList.Home_VelSwitch, ComLib.ODList.Home_Velindex, ComLib.ODList.HomeAccDec, ComLib.ODList.Profile_PeakVelocith, ComLib.ODList.Profile_Acceleration, ComLib.ODList.Profile_Deceleration}
        ' The loop pairs FBarray(i) with rescaled(i), so both must list the same quantities in the
        ' same order and FBarray must not be longer than rescaled.
        For i As Integer = 0 To FBarray.Length - 1
            ' InStr gives the 1-based position of cvrtStr in "PVA", so P, V and A pick the
            ' position, velocity and acceleration factors. Example: cvrtStr "V" with
            ' New_unitToCntV 10 and text 12.34 writes Fix(123.4) = 123 counts.
            Dim toCnt As Double = Choose(InStr("PVA", FBarray(i).cvrtStr), New_unitToCntP, New_unitToCntV, New_unitToCntA)
            agent.Write(rescaled(i), Fix(CDbl(FBarray(i).NewTxt.Text) * toCnt), False)
            stepEvent.WaitOne(50)
        Next
        ' Units are re-initialised only after every value has been written in the new counts.
        InitUnit()
        ' The form is hidden, not closed, so the instance and its fields remain for the next
        ' ShowPage call.
        Me.Hide()
        ' Returns to the main wizard only if it is not already shown, then enables steps 4 to 10.
        If Not Wizard.Visible Then
            Main.SelectForm("Wizard", False)
            Wizard.SetProcessAndNextBtnEnable(True, "4,5,6,7,8,9,10")
        End If
    End Sub

    Private Sub btn_FB_Rescale_Click(sender As Object, e As EventArgs) Handles btn_FB_Rescale.Click


        ' Rescale copies each current value into its new box, rounded to three decimals. A value
        ' outside the new box's range turns the box yellow, takes the value TextValueCheck returns
        ' in mytmp instead, and sets the range-error flag.
        Dim flgRangeErr As Boolean = False

        For i As Integer = 0 To FBarray.Length - 1
            Dim mytmp As Double = 0.0
            ' AcptZero from each entry is passed to DecimalRounding, while the dependent boxes
            ' below always pass False.
            Dim rounds As String = DecimalRounding(Val(FBarray(i).CurTxt.Text), 3, FBarray(i).AcptZero)
            If TextValueCheck(mytmp, FBarray(i).NewTxt, rounds) Then
                ControlText(FBarray(i).NewTxt, rounds)
            Else
                FBarray(i).NewTxt.BackColor = Color.Yellow
                ControlText(FBarray(i).NewTxt, DecimalRounding(mytmp, 3, False))
                flgRangeErr = True
            End If

            ' Right after over-velocity protection is rescaled, the rated-speed ceiling is rebuilt
            ' from its new text, with zero or non-numeric text meaning the full counts range.
            ' Rated speed is then rechecked against that ceiling.
            If FBarray(i).NewTxt Is txt_FB_NewOverVelocityProtect Then
                If IsNumeric(txt_FB_NewOverVelocityProtect.Text) AndAlso CDbl(txt_FB_NewOverVelocityProtect.Text) <> 0 Then
                    TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, txt_FB_NewOverVelocityProtect.Text)
                Else
                    TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV)
                End If
                Dim mytmp1 As Double = 0.0
                Dim rounds1 As String = DecimalRounding(Val(txt_FB_CurrentMotorRatedSpeed.Text), 3, False)
                If TextValueCheck(mytmp1, txt_FB_NewMotorRatedSpeed, rounds1) Then
                    ControlText(txt_FB_NewMotorRatedSpeed, rounds1)
                Else
                    txt_FB_NewMotorRatedSpeed.BackColor = Color.Yellow
                    ControlText(txt_FB_NewMotorRatedSpeed, DecimalRounding(mytmp1, 3, False))
                    flgRangeErr = True
                End If
            End If

            If FBarray(i).NewTxt Is txt_FB_NewMotorRatedSpeed Then
                TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)

                Dim mytmp1 As Double = 0.0
                ' Profile velocity goes from old units to new through counts. For example, a
                ' current value of 100 with Ori_unitToCntV 10 and New_cntToUnitV 0.05 gives 100 ×
                ' 10 × 0.05 = 50. That result is checked against the rated-speed ceiling just set.
                Dim rounds1 As String = DecimalRounding(Val(txt_FB_CurrentProfileVelocity.Text) * (Ori_unitToCntV * New_cntToUnitV), 3, False)
                If TextValueCheck(mytmp1, txt_FB_NewProfileVelocity, rounds1) Then
                    ControlText(txt_FB_NewProfileVelocity, rounds1)
                Else
                    txt_FB_NewProfileVelocity.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileVelocity, DecimalRounding(Val(mytmp1), 3, False))
                    flgRangeErr = True
                End If
            End If

            ' Quick-stop deceleration is the ceiling for both profile acceleration and
            ' deceleration. Each is converted from old units to counts to new units, the same way
            ' as profile velocity.
            If FBarray(i).NewTxt Is txt_FB_NewQuickStopDec Then
                TextBoxLimiter(txt_FB_NewProfileAcc, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)

                Dim mytmp1 As Double = 0.0
                Dim rounds1 As String = DecimalRounding(Val(txt_FB_CurrentProfileAcc.Text) * (Ori_unitToCntA * New_cntToUnitA), 3, False)
                If TextValueCheck(mytmp1, txt_FB_NewProfileAcc, rounds1) Then
                    ControlText(txt_FB_NewProfileAcc, rounds1)
                Else
                    txt_FB_NewProfileAcc.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileAcc, DecimalRounding(Val(mytmp1), 3, False))
                    flgRangeErr = True
                End If

                TextBoxLimiter(txt_FB_NewProfileDec, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)

                mytmp1 = 0.0
                rounds1 = DecimalRounding(Val(txt_FB_CUrrentProfileDec.Text) * (Ori_unitToCntA * New_cntToUnitA), 3, False)
                If TextValueCheck(mytmp1, txt_FB_NewProfileDec, rounds1) Then
                    ControlText(txt_FB_NewProfileDec, rounds1)
                Else
                    txt_FB_NewProfileDec.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileDec, DecimalRounding(Val(mytmp1), 3, False))
                    flgRangeErr = True
                End If
            End If

        Next

        ' Any range error leaves lbl_FB_Postscript as it is, and only a pass with every value in
        ' range clears it.
        If flgRangeErr Then Exit Sub

        ControlText(lbl_FB_Postscript, "")

    End Sub

    Public Sub ShowPage(str As FormChangingList)
        Select Case str
            Case FormChangingList.MotorType
                ' Tab 0 holds the motor-type page and tab 1 the feedback page.
                tabControlSelectedIndexSet(tcDivider, 0)
                ' The layout task runs on a pool thread after 100 ms, and ShowPage does not wait
                ' for it. It can therefore finish after the loading and the visibility loop below.
                ' CenterForm marshals its own work back to the form's thread.
                Task.Factory.StartNew(Sub()
                                          Thread.Sleep(100)
                                          SetFormSize(Me, New Size(pnlMT.Bounds.Width, pnlMT.Bounds.Height + tlpTop.Bounds.Height))
                                          SetTabControlRegion(tcDivider, tpMotorType)
                                          CenterForm(Me)
                                      End Sub)
                ' Without a connection only the layout runs and nothing is loaded.
                If Not agent.IsConnected Then Exit Select
                LoadMotorType()

            Case FormChangingList.SettingFeedback
                tabControlSelectedIndexSet(tcDivider, 1)
                Task.Factory.StartNew(Sub()
                                          Thread.Sleep(100)

                                          SetTabControlRegion(tc_FB_Encoder, tpABZ)
                                          SetFormSize(Me, New Size(pnlFB.Bounds.Width, pnlFB.Bounds.Height + tlpTop.Bounds.Height))
                                          SetTabControlRegion(tcDivider, tpFeedback)
                                          CenterForm(Me)

                                          ' The feedback page opens with the encoder choice
                                          ' unlocked and the value panels locked, the same state
                                          ' btn_FB_Back_Click produces.
                                          ControlEnabled(gb_FB_top, True)
                                          ControlEnabled(pnl_FB_mid, False)
                                          ControlEnabled(pnl_FB_bottom, False)
                                      End Sub)
                If Not agent.IsConnected Then Exit Select
                ' The current conversion factors are copied into the Ori_ fields before loading.
                ' btn_FB_Rescale_Click then converts old-unit values to counts with the factors
                ' that were in force before the change.
                Ori_cntToUnitP = CntToUnit_P
                Ori_cntToUnitV = CntToUnit_V
                Ori_cntToUnitA = CntToUnit_A
                Ori_unitToCntP = UnitToCnt_P
                Ori_unitToCntV = UnitToCnt_V
                Ori_unitToCntA = UnitToCnt_A
                SetFeedbackEncoderDataBinder()
                LoadFeedback_EncoderData()
                LoadFeedback_DataChanged()
        End Select
        ' Only the selected page shows: Mono's TabControl leaves the page it showed first visible
        ' when the index changes before the dialog's handle is made again.
        For Each page As Control In tcDivider.TabPages
            page.Visible = page Is tcDivider.SelectedTab
        Next
    End Sub
    Private Sub CenterForm(ByVal frm As Form, Optional ByVal parent As Form = Nothing)
        ' CenterForm re-enters itself on the form's thread through Invoke, which blocks the
        ' calling pool thread until centering is done.
        If frm.InvokeRequired Then
            frm.Invoke(New Action(Of Form, Form)(AddressOf CenterForm), New Object() {frm, parent})
        Else
            Dim area As Rectangle

            If parent IsNot Nothing Then
                area = parent.RectangleToScreen(parent.ClientRectangle)
            Else
                ' Without a parent, the form centers in the working area of the screen that holds
                ' its top-left corner. For example, a 1920×1040 area at 0,0 and an 800×600 form
                ' give the location 560, 220.
                area = Screen.FromPoint(frm.Location).WorkingArea
            End If
            Dim xCenter As Integer = area.Left + (area.Width - frm.Width) \ 2
            Dim yCenter As Integer = area.Top + (area.Height - frm.Height) \ 2
            frm.Location = New Point(xCenter, yCenter)
        End If
    End Sub
    ''' <summary>
    ''' Sets stepEvent for the resolution and pole-pitch indexes and for the fourteen modulo and
    ''' rescaled indexes. This ends the matching 50 ms waits in btn_FB_Apply_Click early, and any
    ''' other index is ignored.
    ''' </summary>
    Private Sub agent_WriteOK(index As ComLib.ODList)
        Select Case index
            Case ComLib.ODList.Feedback_ResolutionHi, ComLib.ODList.Feedback_ResolutionLo, ComLib.ODList.Feedback_PolepitchHi, ComLib.ODList.Feedback_PolepitchLo
                stepEvent.Set()
            Case ComLib.ODList.ModuloMax_P0, ComLib.ODList.ModuloMin_P0, ComLib.ODList.OverPositiveFaultLimit_P0, ComLib.ODList.OverNegativeFaultLimit_P0, ComLib.ODList.OverVelocit_ProtectP0, ComLib.ODList.MotorRatedSpeedP0, ComLib.ODList.MotorMalVelP0, ComLib.ODList.QuickStopDec, ComLib.ODList.Home_VelSwitch, ComLib.ODList.Home_Velindex, ComLib.ODList.HomeAccDec, ComLib.ODList.Profile_PeakVelocith, ComLib.ODList.Profile_Acceleration, ComLib.ODList.Profile_Deceleration
                stepEvent.Set()
        End Select
    End Sub
    ''' <summary>
    ''' A failed write sets stepEvent for the same indexes as a successful one, and value is
    ''' ignored. btn_FB_Apply_Click therefore moves on after an error just as after a success.
    ''' </summary>
    Private Sub agent_ErrorMessage(index As ComLib.ODList, value As Object)
        Select Case index
            Case ComLib.ODList.Feedback_ResolutionHi, ComLib.ODList.Feedback_ResolutionLo, ComLib.ODList.Feedback_PolepitchHi, ComLib.ODList.Feedback_PolepitchLo
                stepEvent.Set()
            Case ComLib.ODList.ModuloMax_P0, ComLib.ODList.ModuloMin_P0, ComLib.ODList.OverPositiveFaultLimit_P0, ComLib.ODList.OverNegativeFaultLimit_P0, ComLib.ODList.OverVelocit_ProtectP0, ComLib.ODList.MotorRatedSpeedP0, ComLib.ODList.MotorMalVelP0, ComLib.ODList.QuickStopDec, ComLib.ODList.Home_VelSwitch, ComLib.ODList.Home_Velindex, ComLib.ODList.HomeAccDec, ComLib.ODList.Profile_PeakVelocith, ComLib.ODList.Profile_Acceleration, ComLib.ODList.Profile_Deceleration
                stepEvent.Set()
        End Select
    End Sub
End Class
