' Keeps the feedback page of the value-change wizard consistent. Limit methods give text boxes an
' allowed range through TextBoxLimiter, and most of them pick that range from
' Revisions.ControlFunction and the motor type. Update and Apply methods derive a new resolution
' from encoder-specific inputs, pass it to SetFeedbackNewResolution and then call
' NewResolutionSimulator. Serial encoders use 2 to the single-turn bit length, and for rotary
' motors the signed modulo range of that length is written too, while interpolated encoders
' multiply interpolation factor by fundamental cycle count. A nested class pairs new and current
' text boxes, and LoadMotorType fills the encoder-type list and selects the type read from the
' device.
Imports ComLib.Extension
Imports ComLib.Lang.Types
Imports ComLib.ODList
Imports GUI_TC1_ver_0_5.ModuleReadOnlyData
Imports GUI_TC1_ver_0_5.ModuleUnit

Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fourth and fifth TextBoxLimiter arguments act as lower and upper limit, as the modulo
    ''' pair below shows. Above ControlFunction 5 the lower limit is 5000 for both motor-type
    ''' branches, otherwise 0.001, and UInteger.MaxValue is the upper limit in every branch; the
    ''' second Boolean flag also differs between the revision branches.
    ''' </summary>
    Private Sub LimitABZResolution()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                TextBoxLimiter(txt_FB_ABZresolution, False, False, 5000, UInteger.MaxValue)
            Else
                TextBoxLimiter(txt_FB_ABZresolution, False, False, 5000, UInteger.MaxValue)
            End If
        Else
            TextBoxLimiter(txt_FB_ABZresolution, False, True, 0.001, UInteger.MaxValue)
        End If
    End Sub

    Private Sub ApplyABZPolepitch()
        ' Val reads the leading numeric part of the text and gives 0 when there is none, so text
        ' like "abc" does not throw. The value is rounded to two decimals, e.g. 2.5678 becomes
        ' 2.57, and copied into the new pole pitch box.
        Dim polepitch As String = CStr(Math.Round(Val(txt_FB_ABZpolepitch.Text), 2))
        ControlText(txt_FB_NewPolepitch, polepitch)
    End Sub

    ''' <summary>
    ''' Above ControlFunction 5, rotary motors get 1 to UShort.MaxValue (65535) and other motor
    ''' types get the string "&gt;0" as lower and 1000 as upper limit; lower revisions accept 1 up
    ''' to 3.4028235E+31.
    ''' </summary>
    Private Sub LimitABZPolepitch()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                TextBoxLimiter(txt_FB_ABZpolepitch, False, False, 1, UShort.MaxValue)
            Else
                TextBoxLimiter(txt_FB_ABZpolepitch, False, True, ">0", 1000)
            End If
        Else
            TextBoxLimiter(txt_FB_ABZpolepitch, False, True, 1, 3.4028235E+31F)
        End If
    End Sub

    ''' <summary>
    ''' Resolution is interpolation factor times fundamental cycle count, e.g. 1024 × 2048 = 2097152
    ''' counts, pushed only when EncoderFeedback exceeds 4 and the motor is rotary. Convert.ToUInt32
    ''' throws FormatException on empty or non-numeric text, and the factor is parsed before the
    ''' revision check, so that happens even when nothing is updated.
    ''' </summary>
    Private Sub UpdateSinCosResolutionByFactor()
        Dim factor As UInteger = Convert.ToUInt32(txt_FB_SinCosInterpolationFactor.Text)
        If Revisions.EncoderFeedback > 4 Then
            If MotTyp = MotorType.Rotary Then
                Dim cycleCount As UInteger = Convert.ToUInt32(txt_FB_SinCosFundCycCnt.Text)
                Dim resolution As UInteger = factor * cycleCount
                SetFeedbackNewResolution(CStr(resolution))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same computation as UpdateSinCosResolutionByFactor, so editing either input gives the same
    ''' product; a formula change must go into both.
    ''' </summary>
    Private Sub UpdateSinCosResolutionByCycleCount()
        Dim factor As UInteger = Convert.ToUInt32(txt_FB_SinCosInterpolationFactor.Text)
        If Revisions.EncoderFeedback > 4 Then
            If MotTyp = MotorType.Rotary Then
                Dim cycleCount As UInteger = Convert.ToUInt32(txt_FB_SinCosFundCycCnt.Text)
                Dim resolution As UInteger = factor * cycleCount
                SetFeedbackNewResolution(CStr(resolution))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cycle count is held between 1 and Integer.MaxValue.
    ''' </summary>
    Private Sub LimitSinCosFundCycleCount()
        TextBoxLimiter(txt_FB_SinCosFundCycCnt, False, False, 1, Integer.MaxValue)
    End Sub

    ''' <summary>
    ''' Typed text is passed on without parsing, so it overrides the factor-times-count value until
    ''' one of those inputs is edited again.
    ''' </summary>
    Private Sub ApplySinCosResolution()
        SetFeedbackNewResolution(txt_FB_SinCosResolution.Text)
        NewResolutionSimulator()
    End Sub

    ''' <summary>
    ''' Only linear motors above ControlFunction 5 get a range here (5000 to UInteger.MaxValue); in
    ''' every other case no limiter call is made.
    ''' </summary>
    Private Sub LimitSinCosResolution()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Linear Then
                TextBoxLimiter(txt_FB_SinCosResolution, False, False, 5000, UInteger.MaxValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a rotary motor the resolution is 2 to the single-turn bit length and the modulo range is
    ''' the signed span of that length: 17 bits gives 131072 counts, max 2^16 − 1 = 65535 and min
    ''' −65536. The ^ operator yields Double, which CStr turns into text.
    ''' </summary>
    Private Sub UpdateBissResolution()
        If Revisions.EncoderFeedback > 4 Then
            If MotTyp = MotorType.Rotary Then
                SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_BissSTBitLen.Text)))
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_BissSTBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_BissSTBitLen.Text) - 1))))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Direct-entry path: the typed resolution replaces the value derived from the bit length.
    ''' </summary>
    Private Sub ApplyBissResolution()
        SetFeedbackNewResolution(txt_FB_BissResolution.Text)
        NewResolutionSimulator()
    End Sub

    Private Sub LimitBissResolution()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Linear Then
                TextBoxLimiter(txt_FB_BissResolution, False, False, 5000, UInteger.MaxValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike BiSS, the new resolution is set for any motor type once EncoderFeedback exceeds 4;
    ''' only the modulo limits are restricted to rotary motors.
    ''' </summary>
    Private Sub UpdateTamagawaResolution()
        If Revisions.EncoderFeedback > 4 Then
            SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_TamagawaSTurnBitLen.Text)))
            If MotTyp = MotorType.Rotary Then
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_TamagawaSTurnBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_TamagawaSTurnBitLen.Text) - 1))))
            End If
            NewResolutionSimulator()
        End If
    End Sub

    Private Sub ApplyTamagawaEncoderId()
        If Revisions.EncoderFeedback > 4 Then
            ' Parsed as hexadecimal, which also accepts a leading 0x, so an ID this method wrote
            ' back earlier parses again.
            Dim encoderId As UInteger = Convert.ToUInt32(txt_FB_TamagawaENID.Text, 16)
            ' An ID missing from SettingFeedback.TAMAGAWAList leaves all fields unchanged.
            If My.Forms.SettingFeedback.TAMAGAWAList.ContainsKey(CUShort(encoderId)) Then
                Dim bitLengths As UInteger() = My.Forms.SettingFeedback.TAMAGAWAList(CUShort(encoderId))
                ' Table element 0 fills the single-turn box and element 1 the multi-turn box.
                ControlText(txt_FB_TamagawaSTurnBitLen, CStr(bitLengths(0)))
                ControlText(txt_FB_TamagawaMTurnBitLen, CStr(bitLengths(1)))
                ' Normalises the ID to lowercase hex with a 0x prefix, e.g. typed 1A becomes 0x1a.
                ControlText(txt_FB_TamagawaENID, "0x" & Convert.ToString(CLng(encoderId), 16))
                ' Reads the single-turn length back from the box just filled, so the resolution
                ' follows the table entry provided ControlText has already updated the text.
                SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_TamagawaSTurnBitLen.Text)))
                If MotTyp = MotorType.Rotary Then
                    ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_TamagawaSTurnBitLen.Text) - 1) - 1))
                    ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_TamagawaSTurnBitLen.Text) - 1))))
                End If
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' EnDat needs EncoderFeedback above 5, one step higher than BiSS and Tamagawa, and updates
    ''' only rotary motors, with the same 2^n resolution and signed modulo range.
    ''' </summary>
    Private Sub UpdateEnDatResolution()
        If Revisions.EncoderFeedback > 5 Then
            If MotTyp = MotorType.Rotary Then
                SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_EnDatSTurnBitLen.Text)))
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1))))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same body as UpdateEnDatResolution; a change to the EnDat formula has to be made in all
    ''' three methods.
    ''' </summary>
    Private Sub RefreshEnDatResolution()
        If Revisions.EncoderFeedback > 5 Then
            If MotTyp = MotorType.Rotary Then
                SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_EnDatSTurnBitLen.Text)))
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1))))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same body as UpdateEnDatResolution and RefreshEnDatResolution.
    ''' </summary>
    Private Sub RecalculateEnDatResolution()
        If Revisions.EncoderFeedback > 5 Then
            If MotTyp = MotorType.Rotary Then
                SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_EnDatSTurnBitLen.Text)))
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_EnDatSTurnBitLen.Text) - 1))))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    Private Sub ApplyEnDatResolution()
        SetFeedbackNewResolution(txt_FB_EnDatResolution.Text)
        NewResolutionSimulator()
    End Sub

    Private Sub LimitEnDatResolution()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Linear Then
                TextBoxLimiter(txt_FB_EnDatResolution, False, False, 5000, UInteger.MaxValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies to any motor type; this path needs EncoderFeedback above 5 while
    ''' UpdateResolverResolutionByCycleCount needs only above 4, and here the factor is parsed
    ''' before the check, so bad factor text throws even at lower revisions.
    ''' </summary>
    Private Sub UpdateResolverResolutionByFactor()
        Dim factor As UInteger = Convert.ToUInt32(txt_FB_ResolverInterpolationFactor.Text)
        If Revisions.EncoderFeedback > 5 Then
            Dim cycleCount As UInteger = Convert.ToUInt32(txt_FB_ResolverFundCycleCnt.Text)
            Dim resolution As UInteger = factor * cycleCount
            SetFeedbackNewResolution(CStr(resolution))
            NewResolutionSimulator()
        End If
    End Sub

    Private Sub UpdateResolverResolutionByCycleCount()
        If Revisions.EncoderFeedback > 4 Then
            Dim factor As UInteger = Convert.ToUInt32(txt_FB_ResolverInterpolationFactor.Text)
            Dim cycleCount As UInteger = Convert.ToUInt32(txt_FB_ResolverFundCycleCnt.Text)
            Dim resolution As UInteger = factor * cycleCount
            SetFeedbackNewResolution(CStr(resolution))
            NewResolutionSimulator()
        End If
    End Sub

    Private Sub LimitResolverFundCycleCount()
        TextBoxLimiter(txt_FB_ResolverFundCycleCnt, False, False, 1, Integer.MaxValue)
    End Sub

    ''' <summary>
    ''' Follows the Tamagawa pattern, resolution for every motor type and modulo range for rotary
    ''' only, but requires EncoderFeedback above 5.
    ''' </summary>
    Private Sub UpdateNikonResolution()
        If Revisions.EncoderFeedback > 5 Then
            SetFeedbackNewResolution(CStr(2 ^ Convert.ToInt64(txt_FB_NikonSTBitLen.Text)))
            If MotTyp = MotorType.Rotary Then
                ControlText(txt_FB_NewModuloMax, CStr(2 ^ (CDbl(txt_FB_NikonSTBitLen.Text) - 1) - 1))
                ControlText(txt_FB_NewModuloMin, CStr(-(2 ^ (CDbl(txt_FB_NikonSTBitLen.Text) - 1))))
            End If
            NewResolutionSimulator()
        End If
    End Sub

    ''' <summary>
    ''' The box already holds the typed value, so only the simulator needs to run.
    ''' </summary>
    Private Sub ApplyNewResolution()
        NewResolutionSimulator()
    End Sub

    ''' <summary>
    ''' Same ranges as LimitABZResolution.
    ''' </summary>
    Private Sub LimitNewResolution()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                TextBoxLimiter(txt_FB_NewResolution, False, False, 5000, UInteger.MaxValue)
            Else
                TextBoxLimiter(txt_FB_NewResolution, False, False, 5000, UInteger.MaxValue)
            End If
        Else
            TextBoxLimiter(txt_FB_NewResolution, False, True, 0.001, UInteger.MaxValue)
        End If
    End Sub

    Private Sub ApplyNewPolepitch()
        If Revisions.ControlFunction > 5 Then
            ' Double.Parse throws FormatException on non-numeric text, unlike Val above; rounding
            ' to two decimals happens only above ControlFunction 5, while the simulator runs in
            ' every case.
            ControlText(txt_FB_NewPolepitch, CStr(Math.Round(Double.Parse(txt_FB_NewPolepitch.Text), 2)))
        End If
        NewResolutionSimulator()
    End Sub

    ''' <summary>
    ''' Same ranges as LimitABZPolepitch.
    ''' </summary>
    Private Sub LimitNewPolepitch()
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                TextBoxLimiter(txt_FB_NewPolepitch, False, False, 1, UShort.MaxValue)
            Else
                TextBoxLimiter(txt_FB_NewPolepitch, False, True, ">0", 1000)
            End If
        Else
            TextBoxLimiter(txt_FB_NewPolepitch, False, True, 1, 3.4028235E+31F)
        End If
    End Sub

    ''' <summary>
    ''' The max box's lower limit is the min box's current text, and LimitNewModuloMin uses the max
    ''' box's text as upper limit, so each bound is checked against the other; both pass True as the
    ''' first flag, unlike the other limiters here.
    ''' </summary>
    Private Sub LimitNewModuloMax()
        TextBoxLimiter(txt_FB_NewModuloMax, True, False, txt_FB_NewModuloMin.Text, Integer.MaxValue)
    End Sub

    Private Sub LimitNewModuloMin()
        TextBoxLimiter(txt_FB_NewModuloMin, True, False, Integer.MinValue, txt_FB_NewModuloMax.Text)
    End Sub

    ''' <summary>
    ''' Profile velocity ranges from one count, scaled by New_cntToUnitV, up to the rated speed
    ''' text.
    ''' </summary>
    Private Sub LimitNewProfileVelocityByRatedSpeed()
        TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)
        TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)
    End Sub

    Private Sub LimitNewMotorRatedSpeed()
        ' The over-velocity text caps rated speed only when it is numeric and non-zero; IsNumeric
        ' is checked first and AndAlso short-circuits, so CDbl never sees non-numeric text. Zero
        ' or blank falls back to Integer.MaxValue counts scaled by New_cntToUnitV.
        If IsNumeric(txt_FB_NewOverVelocityProtect.Text) AndAlso CDbl(txt_FB_NewOverVelocityProtect.Text) <> 0 Then
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, txt_FB_NewOverVelocityProtect.Text)
        Else
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, Integer.MaxValue * New_cntToUnitV)
        End If
    End Sub

    Private Sub LimitNewProfileAccDec()
        ' Acceleration and deceleration share one range: one count scaled by New_cntToUnitA up to
        ' the quick-stop deceleration text.
        TextBoxLimiter(txt_FB_NewProfileAcc, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)
        TextBoxLimiter(txt_FB_NewProfileDec, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)
    End Sub

    ''' <summary>
    ''' Same range as LimitNewProfileVelocityByRatedSpeed.
    ''' </summary>
    Private Sub LimitNewProfileVelocity()
        TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)
    End Sub

    ''' <summary>
    ''' Holds a new-value text box, a current-value text box, a conversion string and a
    ''' zero-acceptance flag; all four are set only by the constructor and exposed read-only.
    ''' </summary>
    Public Class FeedbackTextboxStorage
        Private txtCurrent As TextBox
        Private txtNew As TextBox
        Private acceptZero As Boolean
        ''' <summary>
        ''' Inside this class the name Convert resolves to this field, not System.Convert, because
        ''' VB names are case-insensitive.
        ''' </summary>
        Private convert As String

        Public ReadOnly Property CurTxt As TextBox
            Get
                Return txtCurrent
            End Get
        End Property

        Public ReadOnly Property NewTxt As TextBox
            Get
                Return txtNew
            End Get
        End Property

        Public ReadOnly Property AcptZero As Boolean
            Get
                Return acceptZero
            End Get
        End Property

        Public ReadOnly Property cvrtStr As String
            Get
                Return convert
            End Get
        End Property

        ''' <summary>
        ''' Argument order is new box first, then current box; the conversion string defaults to
        ''' empty and zero acceptance to False.
        ''' </summary>
        Public Sub New(ByVal txtN As TextBox, ByVal txtC As TextBox, Optional ByVal cvrt As String = "", Optional acpt0 As Boolean = False)

            txtNew = txtN
            txtCurrent = txtC
            convert = cvrt
            acceptZero = acpt0
        End Sub

    End Class

    ''' <summary>
    ''' As an Async Sub it cannot be awaited, so the encoder list is filled only after GetValueAsync
    ''' completes, and code that reads cbb_MT_NewEncoderType right after calling it may find the
    ''' list not yet filled.
    ''' </summary>
    Private Async Sub LoadMotorType()
        SetMotorTypeCombobox()
        ComboBoxClear(cbb_MT_NewEncoderType)
        Dim SupportEncoderList = New UShort(SupportEncoder_LUT.Count - 1) {}
        SupportEncoderList = SupportEncoder_LUT
        Dim CurrentEncoderType As UShort

        ' This value decides which entry gets selected.
        CurrentEncoderType = Await GetValueAsync(ComLib.ODList.EncoderType)

        For listIndex = 0 To SupportEncoderList.Count - 1
            ' Entries follow the order of SupportEncoder_LUT. Codes 0 to 3 are always listed, 4
            ' (EnDat), 5 (Resolver) and 6 (Nikon) only when EncoderFeedback exceeds 5, and any
            ' other code adds nothing. FindString selects the first item whose text starts with
            ' the label.
            Select Case SupportEncoderList(listIndex)
                Case 0
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Incremental A/B")
                    If CurrentEncoderType = 0 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Incremental A/B"))
                    End If
                Case 1
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Sine/Cosine")
                    If CurrentEncoderType = 1 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Sine/Cosine"))
                    End If
                Case 2
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "BiSS-C")
                    If CurrentEncoderType = 2 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("BiSS-C"))
                    End If
                Case 3
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Tamagawa")
                    If CurrentEncoderType = 3 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Tamagawa"))
                    End If
                Case 4
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "EnDat")
                        If CurrentEncoderType = 4 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("EnDat"))
                        End If
                    End If
                Case 5
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "Resolver")
                        If CurrentEncoderType = 5 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Resolver"))
                        End If
                    End If
                Case 6
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "Nikon")
                        If CurrentEncoderType = 6 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Nikon"))
                        End If
                    End If
            End Select
        Next

        ' Relies on one of the cases above having selected an item. If the drive reports a type
        ' that was not listed, SelectedItem is Nothing and the current type is left as it is.
        If cbb_MT_NewEncoderType.SelectedItem IsNot Nothing Then
            ControlText(txt_MT_CurrentEncoderType, cbb_MT_NewEncoderType.SelectedItem.ToString)
        End If
    End Sub

End Class
