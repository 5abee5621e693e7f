' When the feedback encoder type changes, the handler shows the matching encoder tab, reads that
' encoder's drive parameters through GetValueAsync, and writes them into the tab's text boxes. It
' then derives a feedback resolution, hands it to SetFeedbackNewResolution and calls
' NewResolutionSimulator. Most branches start all their reads before awaiting any, so the requests
' can overlap. The resolution is parsed back from the text boxes just filled, so each branch must
' fill them before deriving it. An unrecognised selection shows the last tab and disables Next.
Imports TabControlEx
Imports ComLib
Imports ComLib.Types

Partial Public Class WizardForValueChange
    Inherits Form


    ''' <summary>
    ''' Matches on the selected item's text, not its index, so reordering the combo items does not
    ''' break the branches. Next is enabled up front, and only the Case Else branch turns it off
    ''' again.
    ''' </summary>
    Private Async Sub cbb_FB_EncoderType_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim sel As Integer = ComboBoxSelectedIndex(cbb_FB_EncoderType)

        ControlEnabled(btn_FB_Next, True)
        Select Case ComboBoxGetItem(cbb_FB_EncoderType, sel)
            Case "Incremental A/B"
                tabControlSelectedIndexSet(tc_FB_Encoder, 0)
                ' The ControlFunction revision decides where the line count comes from. Above 5 it
                ' is read from a register chosen by motor type. Otherwise a single scaled register
                ' is used.
                If Revisions.ControlFunction > 5 Then
                    If ModuleUnit.MotTyp = MotorType.Rotary Then
                        Dim rotaryLines As UInteger = Await GetValueAsync(&H320F03)
                        ControlText(txt_FB_ABZresolution, rotaryLines)
                    Else
                        Dim linearLines As UInteger = Await GetValueAsync(&H320F02)
                        ControlText(txt_FB_ABZresolution, linearLines)
                    End If
                Else
                    ' The raw value is divided as a Single. For example, a raw 2048000 becomes
                    ' 2048.
                    Dim abzResolution As Single = Await GetValueAsync(&H321000) / 1000
                    ControlText(txt_FB_ABZresolution, abzResolution)
                End If

                ' The resolution is passed as the text box text, so it matches exactly what the
                ' user sees.
                SetFeedbackNewResolution(txt_FB_ABZresolution.Text)
                NewResolutionSimulator()

            Case "Sine/Cosine"
                tabControlSelectedIndexSet(tc_FB_Encoder, 1)
                ' All three reads are started before the first Await, and their results are then
                ' taken in order.
                Dim f1 As Task(Of Object) = GetValueAsync(&H31E002)     '3810 MotAFESinCosInterpFact 32-bit UDINT
                Dim f2 As Task(Of Object) = GetValueAsync(&H31E003)     '3811 MotAFESinCosFundCycCnt 32-bit UDINT
                Dim f3 As Task(Of Object) = GetValueAsync(&H320F02)
                ControlText(txt_FB_SinCosInterpolationFactor, Await f1)    '3810 MotAFESinCosInterpFact 32-bit UDINT
                ControlText(txt_FB_SinCosFundCycCnt, Await f2)             '3811 MotAFESinCosFundCycCnt 32-bit UDINT
                ControlText(txt_FB_SinCosResolution, Await f3)

                ' The step count is interpolation factor times fundamental cycle count, both
                ' parsed back from the text boxes. For example, 256 × 2048 = 524288.
                Dim resolution_step As UInteger = Convert.ToUInt32(txt_FB_SinCosInterpolationFactor.Text) * Convert.ToUInt32(txt_FB_SinCosFundCycCnt.Text)

                ' Rotary motors use the computed step count. Linear motors use the resolution
                ' register just shown.
                If ModuleUnit.MotTyp = MotorType.Rotary Then
                    SetFeedbackNewResolution(resolution_step)
                Else
                    SetFeedbackNewResolution(txt_FB_SinCosResolution.Text)
                End If
                NewResolutionSimulator()

            Case "BiSS-C"
                tabControlSelectedIndexSet(tc_FB_Encoder, 2)
                Dim f1 As Task(Of Object) = GetValueAsync(&H31DB01)     '15106 MotAFEBiSSSTLen 32-bit UDINT
                Dim f2 As Task(Of Object) = GetValueAsync(&H31DB02)     '15107 MotAFEBiSSMTLen 32-bit UDINT
                Dim f3 As Task(Of Object) = GetValueAsync(&H320F02)
                ControlText(txt_FB_BissSTBitLen, Await f1)                 '15106 MotAFEBiSSSTLen 32-bit UDINT
                ControlText(txt_FB_BissMTBitLen, Await f2)                 '15107 MotAFEBiSSMTLen 32-bit UDINT
                ControlText(txt_FB_BissResolution, Await f3)

                If ModuleUnit.MotTyp = MotorType.Rotary Then
                    ' A rotary resolution is 2 to the power of the single-turn bit length. For
                    ' example, 17 bits gives 131072. Math.Pow returns a Double.
                    SetFeedbackNewResolution(Math.Pow(2, Convert.ToInt64(txt_FB_BissSTBitLen.Text)))
                Else
                    SetFeedbackNewResolution(txt_FB_BissResolution.Text)
                End If
                NewResolutionSimulator()

            Case "Tamagawa"
                tabControlSelectedIndexSet(tc_FB_Encoder, 3)
                Dim f1 As Task(Of Object) = GetValueAsync(&H31DB01)     '15106 MotAFEBiSSSTLen 32-bit UDINT
                Dim f2 As Task(Of Object) = GetValueAsync(&H31DB02)     '15107 MotAFEBiSSMTLen 32-bit UDINT
                Dim f3 As Task(Of Object) = GetValueAsync(&H31E202)     '15362 MotAFETamaENID 32-bit UDINT
                ' The ENID is awaited first because it must be formatted as hex before display.
                ' For example, 23 shows as "0x17".
                Dim ENID As UInteger = Await f3                         '15362 MotAFETamaENID 32-bit UDINT
                ControlText(txt_FB_TamagawaSTurnBitLen, Await f1)          '15106 MotAFEBiSSSTLen 32-bit UDINT
                ControlText(txt_FB_TamagawaMTurnBitLen, Await f2)          '15107 MotAFEBiSSMTLen 32-bit UDINT
                ControlText(txt_FB_TamagawaENID, "0x" + ENID.ToString("X"))    '15362 MotAFETamaENID 32-bit UDINT
                ' Unlike BiSS-C and EnDat, this branch ignores motor type and always uses 2 to the
                ' single-turn bit length.
                SetFeedbackNewResolution(Math.Pow(2, Convert.ToInt64(txt_FB_TamagawaSTurnBitLen.Text)))
                NewResolutionSimulator()

            Case "EnDat"
                tabControlSelectedIndexSet(tc_FB_Encoder, 4)
                Dim f1 As Task(Of Object) = GetValueAsync(&H31DB01)     '15106 MotAFEBiSSSTLen 32-bit UDINT
                Dim f2 As Task(Of Object) = GetValueAsync(&H31DB02)     '15107 MotAFEBiSSMTLen 32-bit UDINT
                Dim f3 As Task(Of Object) = GetValueAsync(&H320F02)
                ControlText(txt_FB_EnDatSTurnBitLen, Await f1)             '15106 MotAFEBiSSSTLen 32-bit UDINT
                ControlText(txt_FB_EnDatMTurnBitLen, Await f2)             '15107 MotAFEBiSSMTLen 32-bit UDINT
                ControlText(txt_FB_EnDatResolution, Await f3)

                If ModuleUnit.MotTyp = MotorType.Rotary Then
                    SetFeedbackNewResolution(Math.Pow(2, Convert.ToInt64(txt_FB_EnDatSTurnBitLen.Text)))
                Else
                    SetFeedbackNewResolution(txt_FB_EnDatResolution.Text)
                End If
                NewResolutionSimulator()

            Case "Resolver"
                tabControlSelectedIndexSet(tc_FB_Encoder, 5)
                Dim f1 As Task(Of Object) = GetValueAsync(&H31E002)     '3810 MotAFESinCosInterpFact
                Dim f2 As Task(Of Object) = GetValueAsync(&H31E003)     '3811 MotAFESinCosFundCycCnt
                ControlText(txt_FB_ResolverInterpolationFactor, Await f1)  '3810 MotAFESinCosInterpFact
                ControlText(txt_FB_ResolverFundCycleCnt, Await f2)         '3811 MotAFESinCosFundCycCnt

                ' Same product as the Sine/Cosine case, built from the resolver tab's own text
                ' boxes.
                Dim resolution_step As UInteger = Convert.ToUInt32(txt_FB_ResolverInterpolationFactor.Text) * Convert.ToUInt32(txt_FB_ResolverFundCycleCnt.Text)

                ' The resolver resolution is always the step product, whatever the motor type.
                SetFeedbackNewResolution(resolution_step)
                NewResolutionSimulator()

            Case "Nikon"
                tabControlSelectedIndexSet(tc_FB_Encoder, 6)
                Dim f1 As Task(Of Object) = GetValueAsync(&H31DB01)     '15106 MotAFEBiSSSTLen 32-bit UDINT
                Dim f2 As Task(Of Object) = GetValueAsync(&H31DB02)     '15107 MotAFEBiSSMTLen 32-bit UDINT
                Dim f3 As Task(Of Object) = GetValueAsync(&H31EA03)     '15363 MotAFENikonType 32-bit USINT
                Dim NikonType As Integer = Await f3                     '15363 MotAFENikonType 32-bit USINT
                ' The index stays 0 when the type is not a key in NikonList or equals &H8000, so
                ' the first combo item is selected.
                Dim index As Integer = 0

                If SettingFeedback.NikonList.ContainsKey(NikonType) AndAlso Not NikonType = &H8000 Then
                    ' The combo index is taken to be the key's position in NikonList's key order.
                    ' The key array is rebuilt on every pass of the loop.
                    For idx As Integer = 0 To SettingFeedback.NikonList.Keys.ToArray.Count - 1
                        If SettingFeedback.NikonList.Keys.ToArray(idx) = NikonType Then
                            index = idx
                            Exit For
                        End If
                    Next
                End If

                ControlText(txt_FB_NikonSTBitLen, Await f1)                '15106 MotAFEBiSSSTLen 32-bit UDINT
                ControlText(txt_FB_NikonMTBitLen, Await f2)                '15107 MotAFEBiSSMTLen 32-bit UDINT
                ' The type combo is set only after both bit-length reads have finished.
                ComboBoxSelectedIndex(cbb_FB_NikonType, index)          '15363 MotAFENikonType 32-bit USINT

                ' Nikon resolution is always 2 to the single-turn bit length, regardless of motor
                ' type.
                SetFeedbackNewResolution(Math.Pow(2, Convert.ToInt64(txt_FB_NikonSTBitLen.Text)))
                NewResolutionSimulator()

            Case Else
                ' For an unrecognised encoder, the last tab page is shown and Next is disabled, so
                ' the wizard cannot advance.
                tabControlSelectedIndexSet(tc_FB_Encoder, tc_FB_Encoder.TabCount - 1)
                ControlEnabled(btn_FB_Next, False)
        End Select

    End Sub


End Class
