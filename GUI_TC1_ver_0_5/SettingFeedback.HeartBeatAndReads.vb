' Drives the encoder-feedback settings form while it is live: each heartbeat locks or unlocks the
' encoder controls from the drive's motor-on bit and, on the SinCos and Resolver tabs, records
' channel samples into a shared point list for calibration. Validation handlers turn typed
' resolution, pole pitch, option-register and interpolation values into device writes through
' agent.Write, or hand the change to the value-change wizard. Absolute encoder types (Tamagawa,
' Nikon) derive the rotary resolution from a single-turn bit length looked up in their tables.
' Status words are shown bit by bit on indicator and checkbox arrays. Loader methods start
' asynchronous reads per encoder type and keep each pending result in a Task_ field.
Imports ComLib
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports System.Windows.Forms.DataVisualization.Charting

Partial Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate
#Region "Window ( Do not modify )"
    Private Sub HeartBeatHandler(data As ModuleHeartBeat.HbData)

        ' Bit 2 of the status word (motor on) locks the fields. While it is set, all encoder
        ' fields are disabled so settings cannot change while the drive is enabled.
        Dim isMotorOn As Boolean = GetBit(data.STW, 2)
        ' The feedback panel and multiplier/divisor table are locked for every firmware revision;
        ' the per-tab locks below only apply when the encoder feedback revision is above 4.
        ControlEnabled(pnlFeedback, Not (isMotorOn))
        ControlEnabled(tlpMULDIV, Not (isMotorOn))
        If (ModuleReadOnlyData.Revisions.EncoderFeedback > 4) Then
            ControlEnabled(txtOptionRegister, Not (isMotorOn))
            ControlEnabled(txtInterpolationFactor, Not (isMotorOn))
            ' The selected encoder tab decides which group of controls gets locked, so controls on
            ' other tabs keep their last state until their tab is selected during a heartbeat.
            Select Case tabControlSelectedIndex(tcEncIfo)

                Case 0  'AB
                    ControlEnabled(tpIncrement, Not (isMotorOn))

                Case 1  'SinCos
                    ' Samples are only taken when both channel values are present and nonzero;
                    ' otherwise the calculate button just follows the recording flag.
                    If (Not IsNothing(data.ChData(0))) AndAlso (data.ChData(0) <> 0 AndAlso data.ChData(1) <> 0) Then
                        If (ListSinCosPoints.Count > 0) Then
                            ' A sample too close to the last stored point is dropped, using the
                            ' sum of absolute differences: last (1000, 2000) and new (1020, 2015)
                            ' give 20 + 15 = 35, below 40, so it is skipped. Exit Select also
                            ' skips the lock updates at the end of this case for that heartbeat.
                            If (System.Math.Abs(ListSinCosPoints.Last.CosValue - data.ChData(0)) +
                                System.Math.Abs(ListSinCosPoints.Last.SinValue - data.ChData(1)) < 40) Then
                                Exit Select
                            End If
                        End If
                        ' The list stops growing once it holds more than MaxPointCount points;
                        ' this exit likewise skips the remaining lock updates in this case.
                        If (ListSinCosPoints.Count > MaxPointCount) Then Exit Select
                        ' Points are stored and plotted only while recording, with cos on the X
                        ' axis and sin on the Y axis, and the running count is shown.
                        If (recordingFlag) Then
                            chartSeriesAddXY(ChartSinCos, data.ChData(0), data.ChData(1), 0)
                            Dim temp As SinCosPoint
                            temp.CosValue = CDbl(data.ChData(0))
                            temp.SinValue = CDbl(data.ChData(1))
                            ListSinCosPoints.Add(temp)
                            ControlText(txtPointCount, ListSinCosPoints.Count)
                        End If
                        ' Calculation needs more than 99 stored points; with fewer, the button
                        ' keeps whatever state it had.
                        If (ListSinCosPoints.Count > 99) Then ControlEnabled(btnSinCosCalculate, recordingFlag)
                    Else
                        ControlEnabled(btnSinCosCalculate, recordingFlag)
                    End If
                    ControlEnabled(tlp31E0, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_SinCos, Not (isMotorOn))
                    ControlEnabled(chkInvertIndex_SinCos, Not (isMotorOn))

                Case 2  'BISS

                    ControlEnabled(tlpBiSSParam, Not (isMotorOn))
                    ControlEnabled(tlpBissSTOffset, Not (isMotorOn))
                    ControlEnabled(tlpBissDatas, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_Biss, Not (isMotorOn))

                Case 3  'TWA

                    ControlEnabled(tlpTWAParam, Not (isMotorOn))
                    ControlEnabled(btnSet, Not (isMotorOn))
                    ControlEnabled(txtTWACfgReg, Not (isMotorOn))
                    ControlEnabled(tlpTamagawaSTOffset, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_TAMAGAWA, Not (isMotorOn))

                Case 4  'ENDAT
                    ControlEnabled(tlpEnDAT_Param, Not (isMotorOn))
                    ControlEnabled(tlpEnDatSTOffset, Not (isMotorOn))
                    ControlEnabled(tlpEnDAT_Data, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_EnDAT, Not (isMotorOn))

                Case 5  'RESOLVER
                    ' Same capture rules as the SinCos case, but ListSinCosPoints is shared, so
                    ' points recorded on one tab stay in the list when the other tab is used.
                    If (Not IsNothing(data.ChData(0))) AndAlso (data.ChData(0) <> 0 AndAlso data.ChData(1) <> 0) Then
                        If (ListSinCosPoints.Count > 0) Then
                            If (System.Math.Abs(ListSinCosPoints.Last.CosValue - data.ChData(0)) +
                                    System.Math.Abs(ListSinCosPoints.Last.SinValue - data.ChData(1)) < 40) Then
                                Exit Select
                            End If
                        End If
                        If (ListSinCosPoints.Count > MaxPointCount) Then Exit Select
                        If (recordingFlag) Then
                            ' Channel values are parsed with Single.Parse for the resolver chart,
                            ' while the stored point uses CDbl.
                            chartSeriesAddXY(ChartResolver, Single.Parse(data.ChData(0)), Single.Parse(data.ChData(1)), 0)
                            Dim temp As SinCosPoint
                            temp.CosValue = CDbl(data.ChData(0))
                            temp.SinValue = CDbl(data.ChData(1))
                            ListSinCosPoints.Add(temp)
                            ControlText(txtResolverPointCount, ListSinCosPoints.Count)
                        End If
                        If (ListSinCosPoints.Count > 99) Then ControlEnabled(btnResolverCalculate, recordingFlag)
                    Else
                        ControlEnabled(btnResolverCalculate, recordingFlag)
                    End If
                    ControlEnabled(tlpResolverParameter, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_Resolver, Not (isMotorOn))

                Case 6  'NIKON

                    ControlEnabled(tlpNikon, Not (isMotorOn))
                    ControlEnabled(tlpNikonSTOffset, Not (isMotorOn))
                    ControlEnabled(tlpNikonType, Not (isMotorOn))
                    ControlEnabled(btnNikonSet, Not (isMotorOn))
                    ControlEnabled(chkInvertPolarity_Nikon, Not (isMotorOn))
            End Select
        End If
        ' The increment page lock is applied again for revision 3 and up, independently of which
        ' tab is selected.
        If (ModuleReadOnlyData.Revisions.EncoderFeedback >= 3) Then
            ControlEnabled(tpIncrement, Not (isMotorOn))
        End If
    End Sub

    ''' <summary>
    ''' Turns a possibly fractional counts value into an integer multiplier/divisor pair whose ratio
    ''' approximates it, writes both to the device and shows them.
    ''' </summary>
    Private Sub CalLinearMulDiv(ByVal PolePitchCnts As String)
        Dim digitAfterDecimalPoint As Integer = 0
        Dim valueMul As UInt32 = 1
        Dim valueDiv As UInt32 = 1

        If (PolePitchCnts.Contains(".")) Then
            ' Number of digits after the decimal point; "12.345" gives 3, so Mul = 12345 and Div =
            ' 1000.
            digitAfterDecimalPoint = PolePitchCnts.Length() - (PolePitchCnts.IndexOf(".") + 1)
            ' Drop decimal digits while the scaled value does not fit, so Mul and Div keep the ratio.
            While (digitAfterDecimalPoint > 0 AndAlso CDbl(PolePitchCnts) * System.Math.Pow(10, digitAfterDecimalPoint) > Int32.MaxValue)
                digitAfterDecimalPoint -= 1
            End While
            If (CDbl(PolePitchCnts) * System.Math.Pow(10, digitAfterDecimalPoint) > Int32.MaxValue) Then
                valueMul = Int32.MaxValue
            Else
                ' The scaled Double is rounded to an integer by the implicit conversion to UInt32.
                valueMul = CDbl(PolePitchCnts) * System.Math.Pow(10, digitAfterDecimalPoint)
            End If
            valueDiv = System.Math.Pow(10, digitAfterDecimalPoint)
        Else
            ' Integer text keeps Div = 1 and clamps Mul to Int32.MaxValue, so "5000000000" writes
            ' Int32.MaxValue / 1.
            If (Val(PolePitchCnts) > Int32.MaxValue) Then
                valueMul = Int32.MaxValue
            Else
                valueMul = Val(PolePitchCnts)
            End If
        End If
        agent.Write(ODList.FeedBackLinearMultiplierValue, valueMul, False)
        agent.Write(ODList.FeedBackLinearDivisorValue, valueDiv, False)
        ControlText(txtMul, valueMul)
        ControlText(txtDiv, valueDiv)
    End Sub

#End Region

#Region "Encoder Resolution"

    ''' <summary>
    ''' Opens the value-change wizard on the feedback page; the value argument is not read here.
    ''' </summary>
    Private Sub EncoderResolutionCal(ByVal value As UInt32)
        ShowWizardForValueChange(Me)
        WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.SettingFeedback)
    End Sub

    ''' <summary>
    ''' Absolute encoders get their resolution from the bit lengths, so the resolution field is made
    ''' read-only, disabled and grey for them.
    ''' </summary>
    Private Sub ResolutionForAbsolute(ByVal absolute As Boolean)
        If (absolute) Then
            txtMotorEncoderResolution.ReadOnly = True
            txtMotorEncoderResolution.Enabled = False
            txtMotorEncoderResolution.BackColor = Color.FromArgb(200, 200, 200)
        Else
            txtMotorEncoderResolution.ReadOnly = False
            txtMotorEncoderResolution.Enabled = True
            txtMotorEncoderResolution.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Incremental types (AB, SinCos) label the second field as index position, the resolver hides
    ''' it, and every other type shows single-turn and multi-turn fields.
    ''' </summary>
    Private Sub labelTextChangedForEncoder(ByVal encoder As EncFdbType)
        Select Case encoder
            Case EncFdbType.AB, EncFdbType.SinCos
                ControlVisible(txtIndxPosOrMulti, True)
                ControlVisible(lblIndxPosOrMulti, True)
                ControlText(lblIndxPosOrMulti, "Index Position")
                ControlText(lblPositionOrSingle, "Position")
            Case EncFdbType.Resolver
                ControlVisible(txtIndxPosOrMulti, False)
                ControlVisible(lblIndxPosOrMulti, False)
                ControlText(lblPositionOrSingle, "Position")
                ControlVisible(txtPositionOrSingle, True)
            Case Else
                ControlVisible(txtIndxPosOrMulti, True)
                ControlVisible(lblIndxPosOrMulti, True)
                ControlText(lblIndxPosOrMulti, "Multi turn")
                ControlText(lblPositionOrSingle, "Single turn")
        End Select
    End Sub

#End Region

#Region "BISS C"
    ''' <summary>
    ''' Bit i of the error flag drives indicator i: red when set, dark grey when clear. Only as many
    ''' bits are read as there are indicators.
    ''' </summary>
    Private Sub BissCErrorHandler(ByVal errFlag As UInt16)
        For i As Integer = 0 To BissCErrorArray.Count - 1
            BissCErrorArray(i).BackColor = IIf(GetBit(errFlag, i) = "1", Color.FromArgb(255, 0, 0), Color.FromArgb(64, 64, 64))
        Next
    End Sub

    ''' <summary>
    ''' Bit i of the mask sets the checked state of checkbox i.
    ''' </summary>
    Private Sub BissCCheckboxHandler(ByVal bitMask As UInt16)
        For i As Integer = 0 To BissCCheckboxArray.Count - 1
            CheckBoxChecked(BissCCheckboxArray(i), IIf(GetBit(bitMask, i) = "1", True, False))
        Next
    End Sub

#End Region

#Region "TWA"
    ''' <summary>
    ''' Looks up the encoder ID in TAMAGAWAList, whose entry holds the single-turn bit length first
    ''' and the multi-turn bit length second, and shows the ID in hex, e.g. 17 becomes "0x11".
    ''' </summary>
    Private Sub KeyInENID(ByVal ENID As UInt32)
        If (TAMAGAWAList.ContainsKey(ENID)) Then
            Dim valueArr As UInt32() = TAMAGAWAList(ENID)
            ControlText(txtTWASTBitLen, valueArr(0))
            ControlText(txtTWAMTBitLen, valueArr(1))
            ControlText(txtTWAENID, "0x" + Convert.ToString(ENID, 16))
        End If
        ' A rotary motor's resolution is 2 to the power of the single-turn bit length, e.g. 17
        ' bits give 131072 counts. An unknown ID leaves the previous bit length in the text box,
        ' and that value is used here.
        If (MotTyp = MotorType.Rotary) Then
            If (CDbl(txtMotorEncoderResolution.Text) <> 2 ^ Convert.ToInt64(txtTWASTBitLen.Text)) Then
                ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtTWASTBitLen.Text))
            End If
        End If
        ' The wizard is opened after every call, whether or not the resolution changed.
        EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))
    End Sub

#Region "TAMAGAWA"
    Private Sub TAMAGAWAErrorHandler(ByVal errFlag As UInt16)
        For i As Integer = 0 To TAMAGAWAErrorArray.Count - 1
            TAMAGAWAErrorArray(i).BackColor = IIf(GetBit(errFlag, i) = "1", Color.FromArgb(255, 0, 0), Color.FromArgb(64, 64, 64))
        Next
    End Sub

    Private Sub TAMAGAWACheckboxHandler(ByVal bitMask As UInt16)
        For i As Integer = 0 To TAMAGAWACheckBoxArray.Count - 1
            CheckBoxChecked(TAMAGAWACheckBoxArray(i), IIf(GetBit(bitMask, i) = "1", True, False))
        Next
    End Sub

#End Region

#End Region

#Region "NIKON"
    Private Sub KeyInType(ByVal Type As UInt32)
        ' Types missing from NikonList, and the key &H8000, are reported as unknown and leave the
        ' bit-length fields unchanged.
        If (NikonList.ContainsKey(Type) AndAlso Type <> &H8000) Then
            Dim valueArr As UInt32() = NikonList(Type)
            ControlText(txtNikonSTBitLen, valueArr(0))
            ControlText(txtNikonMTBitLen, valueArr(1))
            ' As for Tamagawa, rotary resolution becomes 2 ^ single-turn bits, but here the wizard
            ' only opens when the value actually changes.
            If (MotTyp = MotorType.Rotary) Then
                If (CDbl(txtMotorEncoderResolution.Text) <> 2 ^ Convert.ToInt64(txtNikonSTBitLen.Text)) Then
                    ControlText(txtMotorEncoderResolution, 2 ^ Convert.ToInt64(txtNikonSTBitLen.Text))
                    EncoderResolutionCal(Convert.ToInt64(txtMotorEncoderResolution.Text))
                End If
            End If
        Else
            ControlText(lblNikonTypeInfo, "  Unknown type")
        End If
    End Sub

    ''' <summary>
    ''' Same bit-to-indicator mapping as the other error handlers, but entries that are Nothing are
    ''' skipped, so the array may have gaps.
    ''' </summary>
    Private Sub NikonErrorHandler(ByVal errFlag As UInt32)
        For i As Integer = 0 To NikonErrorArray.Count - 1
            If (Not IsNothing(NikonErrorArray(i))) Then NikonErrorArray(i).BackColor = IIf(GetBit(errFlag, i) = "1", Color.FromArgb(255, 0, 0), Color.FromArgb(64, 64, 64))
        Next
    End Sub

    ''' <summary>
    ''' Nothing entries are skipped here as well; bit i still maps to position i, so a gap leaves
    ''' that bit unshown.
    ''' </summary>
    Private Sub NikonCheckboxHandler(ByVal bitMask As UInt32)
        For i As Integer = 0 To NikonCheckboxArray.Count - 1
            If (Not IsNothing(NikonCheckboxArray(i))) Then CheckBoxChecked(NikonCheckboxArray(i), IIf(GetBit(bitMask, i) = "1", True, False))
        Next
    End Sub

#End Region

#Region "DICTIONARY"
    ''' <summary>
    ''' Linear search returning the first position whose key equals value. A missing value also
    ''' returns 0, which cannot be told apart from a match at position 0.
    ''' </summary>
    Private Function getDictionaryIndex(ByVal key As UInt16(), ByVal value As Int32) As Integer
        For Index As Integer = 0 To key.Count - 1
            If key(Index) = value Then
                Return Index
            End If
        Next
        Return 0
    End Function
#End Region

#Region "FUNCTION"

#Region "ASYNC READER"

    ''' <summary>
    ''' Each loader starts its reads without waiting and stores each pending result in its Task_
    ''' field, so the reads for one encoder type run concurrently.
    ''' </summary>
    Private Sub loadAB()
        Task_PulseWidthFilterCnt = GetValueAsync(ODList.PulseWidthFilterCnt)
    End Sub

    Private Sub loadAbsoluteEncoder()
        Task_Absolute_SerialAbsSTBitLen = GetValueAsync(ODList.Absolute_SerialAbsSTBitLen)
        Task_Absolute_SerialAbsMTBitLen = GetValueAsync(ODList.Absolute_SerialAbsMTBitLen)
        Task_Absolute_AbsoluteEncoderOffset = GetValueAsync(ODList.Absolute_AbsoluteEncoderOffset)
        Task_Absolute_AbsoluteSTOffset = GetValueAsync(ODList.Absolute_AbsoluteSTOffset)
    End Sub

    Private Sub loadSinCos()
        Task_Option_Register = GetValueAsync(ODList.Option_Register)
        Task_Interpolation_Factor = GetValueAsync(ODList.Interpolation_Factor)
        Task_Sine_Offset_Compensation = GetValueAsync(ODList.Sine_Offset_Compensation)
        Task_Cosine_Offset_Compensation = GetValueAsync(ODList.Cosine_Offset_Compensation)
        Task_Gain_Compensation = GetValueAsync(ODList.Gain_Compensation)
        Task_Phase_Compensation = GetValueAsync(ODList.Phase_Compensation)
        Task_Hysteresis = GetValueAsync(ODList.Hysteresis)
        Task_Fundemental_Cycle_Cnt = GetValueAsync(ODList.Fundemental_Cycle_Cnt)
    End Sub

    Private Sub loadBiSSUni()
        Task_BiSSC_OptionReg = GetValueAsync(ODList.BiSSC_OptionReg)
        Task_BiSSC_BusFrequency = GetValueAsync(ODList.BiSSC_BusFrequency)
        Task_BiSSC_DelayBitLen = GetValueAsync(ODList.BiSSC_DelayBitLen)
        Task_BiSSC_CRCBitLen = GetValueAsync(ODList.BiSSC_CRCBitLen)
        Task_BiSSC_ErrBitMask = GetValueAsync(ODList.BiSSC_ErrBitMask)
        Task_BiSSC_Timeout = GetValueAsync(ODList.BiSSC_Timeout)
    End Sub

    Private Sub loadTAMAGAWA()
        Task_TAMAGAWA_OptionReg = GetValueAsync(ODList.TAMAGAWA_OptionReg)
        Task_TAMAGAWA_ENID = GetValueAsync(ODList.TAMAGAWA_ENID)
        Task_TAMAGAWA_ErrorFlagMask = GetValueAsync(ODList.TAMAGAWA_ErrorFlagMask)
    End Sub

    Private Sub loadEnDAT()
        Task_EnDAT_OptionReg = GetValueAsync(ODList.EnDAT_OptionReg)
        Task_EnDAT_BusFrequency = GetValueAsync(ODList.EnDAT_BusFrequency)
        Task_EnDAT_DelayBitLen = GetValueAsync(ODList.EnDAT_DelayBitLen)
        Task_EnDAT_Timeout = GetValueAsync(ODList.EnDAT_Timeout)
        Task_EnDAT_StatusRegister = GetValueAsync(ODList.EnDAT_StatusRegister)
    End Sub

    ''' <summary>
    ''' Resolver loading reuses the SinCos Task_ fields for interpolation and compensation, so
    ''' calling both loaders replaces the first set of pending tasks.
    ''' </summary>
    Private Sub loadResolver()
        Task_Resolver_OptionReg = GetValueAsync(ODList.Option_Register_Resolver)
        Task_Resolver_ClockPhase = GetValueAsync(ODList.Resolver_Clock_Phase)

        Task_Interpolation_Factor = GetValueAsync(ODList.Interpolation_Factor)
        Task_Sine_Offset_Compensation = GetValueAsync(ODList.Sine_Offset_Compensation)
        Task_Cosine_Offset_Compensation = GetValueAsync(ODList.Cosine_Offset_Compensation)
        Task_Gain_Compensation = GetValueAsync(ODList.Gain_Compensation)
        Task_Phase_Compensation = GetValueAsync(ODList.Phase_Compensation)
        Task_Hysteresis = GetValueAsync(ODList.Hysteresis)
        Task_Fundemental_Cycle_Cnt = GetValueAsync(ODList.Fundemental_Cycle_Cnt)
    End Sub

    Private Sub loadNikon()
        Task_Nikon_OptionReg = GetValueAsync(ODList.Nikon_OptionReg)
        Task_Nikon_TimingStrap = GetValueAsync(ODList.Nikon_TimingStrap)
        Task_Nikon_Type = GetValueAsync(ODList.Nikon_Type)
        Task_Nikon_ErrBitMask = GetValueAsync(ODList.Nikon_BitMask)
        Task_Nikon_OTPLim = GetValueAsync(ODList.Nikon_OTPLim)
    End Sub

    Private Sub loadEventLimit()
        Task_EncErrorEventLimit_QuadraturePhaseError = GetValueAsync(ODList.EncErrorEventLimit_QuadraturePhaseError)
        Task_EncErrorEventLimit_BysBusy = GetValueAsync(ODList.EncErrorEventLimit_BysBusy)
        Task_EncErrorEventLimit_Checksum = GetValueAsync(ODList.EncErrorEventLimit_Checksum)
        Task_EncErrorEventLimit_EncoderStatusMask = GetValueAsync(ODList.EncErrorEventLimit_EncoderStatusMask)
    End Sub

#End Region

#Region "EVENT"

    Private Sub txtResolution_Enter()
        ShowWizardForValueChange(Me)
        WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.SettingFeedback)
    End Sub

    ''' <summary>
    ''' From control-function revision 6 on, the resolution must be at least 5000 for both motor
    ''' types; earlier revisions accept values from 0.001.
    ''' </summary>
    Private Sub txtMotorEncoderResolution_validating()
        If (Revisions.ControlFunction > 5) Then
            If (MotTyp = MotorType.Rotary) Then
                TextBoxLimiter(txtMotorEncoderResolution, False, False, 5000, UInt32.MaxValue) 'Resolution >= 5000 counts/rev for rotary motor
            Else
                TextBoxLimiter(txtMotorEncoderResolution, False, False, 5000, UInt32.MaxValue) 'Resolution >= 5000 counts/m for linear motor
            End If
        Else
            TextBoxLimiter(txtMotorEncoderResolution, False, True, 0.001, UInt32.MaxValue)
        End If
    End Sub

    ''' <summary>
    ''' From revision 6 on, a linear motor's pole pitch is rounded to 2 decimals and the counts per
    ''' pitch = resolution * pitch / 1000 go through CalLinearMulDiv. Example: 5000 and 32.5 give
    ''' "162.5", written as Mul 1625 and Div 10.
    ''' </summary>
    Private Sub txtPolePitch_Validated()
        If (Revisions.ControlFunction > 5) Then
            If (MotTyp = MotorType.Linear) Then
                '-- Calculate the controller's internal resolution
                Dim PPTemp As String = Math.Round(Val(txtMotorPolePitch.Text), 2)
                ControlText(txtMotorPolePitch, PPTemp)
                Dim motorRes As String = (Val(txtMotorEncoderResolution.Text) * Val(PPTemp) / 1000).ToString
                CalLinearMulDiv(motorRes)
            Else
                ' For a rotary motor the pole pitch text goes straight to the divisor and the
                ' resolution text to the multiplier, unchanged.
                agent.Write(ODList.FeedBackLinearDivisorValue, txtMotorPolePitch.Text, False)
                agent.Write(ODList.FeedBackLinearMultiplierValue, txtMotorEncoderResolution.Text, False)
                ControlText(txtMul, txtMotorEncoderResolution.Text)
                ControlText(txtDiv, txtMotorPolePitch.Text)
            End If
        Else
            ' Older revisions hand the change to the wizard instead of writing it.
            ShowWizardForValueChange(Me)
            WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.SettingFeedback)
        End If
    End Sub

    ''' <summary>
    ''' From revision 6 on, rotary pole pitch is limited to 1 to UInt16.MaxValue and linear pole
    ''' pitch to above zero up to 1000.
    ''' </summary>
    Private Sub txtPolePitch_Validating()
        If (Revisions.ControlFunction > 5) Then
            If (MotTyp = MotorType.Rotary) Then
                TextBoxLimiter(txtMotorPolePitch, False, False, 1, UInt16.MaxValue)
            Else
                TextBoxLimiter(txtMotorPolePitch, False, True, ">0", 1000)
            End If
        Else
            TextBoxLimiter(txtMotorPolePitch, False, True, 1, 3.4028235E+31F)
        End If
    End Sub

    ''' <summary>
    ''' The option register text is parsed as hexadecimal, so "1F" is written as 31.
    ''' </summary>
    Private Sub txtOptionRegister_Validated()
        Dim OptionReg As UInt32 = Convert.ToUInt32(txtOptionRegister.Text, 16)
        agent.Write(ODList.Option_Register, OptionReg, False)
    End Sub

    ''' <summary>
    ''' From encoder revision 5 on, a rotary motor's resolution is interpolation factor *
    ''' fundamental cycle count, e.g. 256 * 2048 = 524288, and it is shown and passed to the wizard
    ''' rather than written. A linear motor writes the factor directly. Older revisions do nothing.
    ''' </summary>
    Private Sub txtInterpolationFactor_Validated()
        Dim interpolationFac As UInt32 = Convert.ToUInt32(txtInterpolationFactor.Text)
        If (Revisions.EncoderFeedback > 4) Then
            If (MotTyp = MotorType.Rotary) Then
                Dim multifac As UInt32 = Convert.ToUInt32(txtFundCycCnt.Text)
                Dim NewValue As UInt32 = interpolationFac * multifac
                ControlText(txtMotorEncoderResolution, NewValue)
                EncoderResolutionCal(NewValue)
            Else
                agent.Write(ODList.Interpolation_Factor, interpolationFac, False)
            End If
        End If
    End Sub
#End Region

#End Region

End Class
