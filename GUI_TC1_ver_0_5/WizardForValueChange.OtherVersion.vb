' A drive-setup form for a motion-control drive. It reads the motor type, rotary mode, encoder
' type and encoder resolution through GetValueAsync, shows them, and writes the user's choices
' back with agent.Write. The load handler and the confirm button cover motor type, rotary mode and
' encoder type. LoadFeedbackEncoderSetting and LoadFeedbackCurrentValue fill the current-value
' boxes. NewResolutionSimulator rescales those values into the new-value boxes using the shared
' Ori_* and New_* conversion factors, and WriteFeedbackChanges converts them back to counts and
' writes them. Both write paths end by hiding this form and reopening the Wizard.
Imports System.Math
Imports System.Threading
Imports System.Threading.Tasks
Imports ComLib
Public Class WizardForValueChange

    ''' <summary>
    ''' SetMotorTypeCombobox is an Async Sub and is not awaited. It runs only up to its first Await,
    ''' and this handler then carries on filling the encoder list while that read is still pending.
    ''' The encoder combo is cleared first, so each load rebuilds it from scratch.
    ''' </summary>
    Private Async Sub WizardForValueChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetMotorTypeCombobox()
        ComboBoxClear(cbb_MT_NewEncoderType)
        Dim SupportEncoder_LUT_REF(ModuleReadOnlyData.SupportEncoder_LUT.Count - 1) As UInt16
        SupportEncoder_LUT_REF = ModuleReadOnlyData.SupportEncoder_LUT
        ' Reads the drive's current encoder-type code. The loop compares it with each lookup code
        ' from 0 to 6 to choose which added entry to preselect.
        Dim DriveStatus As UInt16 = Await GetValueAsync(ODList.COMMAND_ChangeEncoderType)
        ' Each code in the lookup table adds one entry, and codes outside 0–6 add nothing. For
        ' example, with codes {0, 2, 4}, EncoderFeedback at 5 and a drive code of 2, the list
        ' becomes "Incremental A/B" and "BiSS-C", with BiSS-C selected, because code 4 is gated
        ' out.
        For i = 0 To SupportEncoder_LUT_REF.Count - 1
            Select Case SupportEncoder_LUT_REF(i)
                Case 0
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Incremental A/B")
                    If DriveStatus = 0 Then
                        ' The entry was added just above, so FindString's prefix search finds it
                        ' and its index becomes the selection.
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Incremental A/B"))
                    End If
                Case 1
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Sine/Cosine")
                    If DriveStatus = 1 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Sine/Cosine"))
                    End If
                Case 2
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "BiSS-C")
                    If DriveStatus = 2 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("BiSS-C"))
                    End If
                Case 3
                    ComboBoxAddItem(cbb_MT_NewEncoderType, "Tamagawa")
                    If DriveStatus = 3 Then
                        ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Tamagawa"))
                    End If
                Case 4
                    ' Codes 4, 5 and 6 are offered only when the encoder-feedback revision is
                    ' above 5. On older revisions they are skipped, even if the drive reports one
                    ' of them.
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "EnDat")
                        If DriveStatus = 4 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("EnDat"))
                        End If
                    End If
                Case 5
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "Resolver")
                        If DriveStatus = 5 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Resolver"))
                        End If
                    End If
                Case 6
                    If Revisions.EncoderFeedback > 5 Then
                        ComboBoxAddItem(cbb_MT_NewEncoderType, "Nikon")
                        If DriveStatus = 6 Then
                            ComboBoxSelectedIndex(cbb_MT_NewEncoderType, cbb_MT_NewEncoderType.FindString("Nikon"))
                        End If
                    End If
            End Select
        Next
        ' This needs an item selected in the loop above. If the drive's type was not listed,
        ' SelectedItem is Nothing and the current type is left as it is.
        If cbb_MT_NewEncoderType.SelectedItem IsNot Nothing Then
            ControlText(txt_MT_CurrentEncoderType, cbb_MT_NewEncoderType.SelectedItem.ToString())
        End If
    End Sub
    ''' <summary>
    ''' Reads the motor control type word and updates the motor-type and rotary-mode combos. The
    ''' control-function revision decides whether rotary motors and the extra rotary modes exist at
    ''' all.
    ''' </summary>
    Private Async Sub SetMotorTypeCombobox()
        Dim MotTypeValue As UInt16 = Await GetValueAsync(ODList.FEATURE_MotorControlType)
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                ' The item-count checks let this run again without adding the two extra modes
                ' twice or removing too many. The base list is taken to hold two items, with the
                ' rotary-only ones at indices 2 and 3.
                If cbb_MT_NewRotaryMode.Items.Count = 2 Then
                    cbb_MT_NewRotaryMode.Items.Add("Only Negative")
                    cbb_MT_NewRotaryMode.Items.Add("Only Positive")
                End If
                cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Rotary type"))
            ElseIf MotTyp = MotorType.Linear Then
                If cbb_MT_NewRotaryMode.Items.Count = 4 Then
                    ' After the first RemoveAt(2), the item that was at index 3 moves down to
                    ' index 2, so the same call removes it too.
                    cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                    cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                End If
                cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Linear type"))
            End If
            ' Bits 0x40 and 0x80 of the control word encode the rotary mode. Neither bit set gives
            ' Normal, 0x80 alone gives Only Positive, 0x40 alone gives Only Negative, and both
            ' give Optimized. For example, &HC0 decodes to Optimized. btnWizard_NEW_yes_Click
            ' writes the same bits back.
            Dim nikbin = (MotTypeValue And &H40) > 0
            Dim onpos = (MotTypeValue And &H80) > 0
            Select Case nikbin
                Case False
                    If onpos = True Then
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Only Positive"))
                    Else
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Normal"))
                    End If
                Case True
                    If onpos = True Then
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Optimized"))
                    Else
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Only Negative"))
                    End If
            End Select

            ControlText(txt_MT_CurrentMT, cbb_MT_NewMotorType.SelectedItem.ToString())
            ' For a linear motor, the list no longer holds "Only Positive" or "Only Negative", so
            ' no mode may end up selected. The If operator then shows an empty string instead of
            ' calling ToString on Nothing.
            ControlText(txt_MT_CurrentRotaryMode, If(cbb_MT_NewRotaryMode.SelectedItem, String.Empty).ToString())
        Else
            ' Below control-function revision 6, only the linear motor type is offered, and the
            ' list is trimmed back to its two base modes.
            If cbb_MT_NewRotaryMode.Items.Count = 4 Then
                cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                cbb_MT_NewRotaryMode.Items.RemoveAt(2)
            End If
            cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Linear type"))
        End If
    End Sub
    ''' <summary>
    ''' Any change of the motor-type selection writes 0 to INFO_DriveStatus, which is the same write
    ''' the confirm button makes first.
    ''' </summary>
    Private Sub cbb_MT_NewMotorType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb_MT_NewMotorType.SelectedIndexChanged
        agent.Write(ODList.INFO_DriveStatus, 0)
    End Sub
    ''' <summary>
    ''' The order of writes is: drive status reset, motor type (revision above 5 only), rotary-mode
    ''' bits in the control word, then encoder type. The form is hidden afterwards.
    ''' </summary>
    Private Async Sub btnWizard_NEW_yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWizard_NEW_yes.Click
        agent.Write(ODList.INFO_DriveStatus, 0)
        'Motor control setting
        If Revisions.ControlFunction > 5 Then
            ' The motor type is written to the drive, and ModuleUnit.ChangeMotorType is called
            ' with the same value straight after.
            Select Case ComboBoxGetItem(cbb_MT_NewMotorType, ComboBoxSelectedIndex(cbb_MT_NewMotorType))
                Case "Linear type"
                    agent.Write(ODList.COMMAND_MotorType, ModuleUnit.MotorType.Linear)
                    ModuleUnit.ChangeMotorType(ModuleUnit.MotorType.Linear)
                Case "Rotary type"
                    agent.Write(ODList.COMMAND_MotorType, ModuleUnit.MotorType.Rotary)
                    ModuleUnit.ChangeMotorType(ModuleUnit.MotorType.Rotary)
            End Select
        End If
        ' The control word is read back, so only bits 0x40 and 0x80 are changed and every other
        ' bit keeps its drive value. For example, &HC5 with "Normal" becomes &H05.
        Dim changutyp As UInt16 = Await GetValueAsync(ODList.FEATURE_MotorControlType)
        If ComboBoxGetItem(cbb_MT_NewMotorType, ComboBoxSelectedIndex(cbb_MT_NewMotorType)) = "Rotary type" Then
            Select Case ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
                Case "Normal"
                    ' Not &H40 is an Integer with every bit set except 0x40, so the And clears
                    ' just that bit of the UInt16 word.
                    changutyp = changutyp And (Not &H40)
                    changutyp = changutyp And (Not &H80)
                Case "Only Negative"
                    changutyp = changutyp Or &H40
                    changutyp = changutyp And (Not &H80)
                    ' The two one-sided rotary modes also write 0 to both position max and min
                    ' limits.
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 0)
                    agent.Write(ODList.CONTROL_PositionMinLimit, 0)
                Case "Only Positive"
                    changutyp = changutyp And (Not &H40)
                    changutyp = changutyp Or &H80
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 0)
                    agent.Write(ODList.CONTROL_PositionMinLimit, 0)
                Case "Optimized"
                    changutyp = changutyp Or &H40
                    changutyp = changutyp Or &H80
            End Select
        Else
            ' For a linear motor, only "Normal" and "Optimized" change anything. Any other text
            ' leaves the bits as read and writes no limits. Both handled cases open the position
            ' limits to the full Int32 range, and "Optimized" also zeroes the software position
            ' limits.
            Select Case ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
                Case "Normal"
                    changutyp = changutyp And (Not &H40)
                    changutyp = changutyp And (Not &H80)
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 2147483647)
                    agent.Write(ODList.CONTROL_PositionMinLimit, Integer.MinValue)
                Case "Optimized"
                    changutyp = changutyp Or &H40
                    changutyp = changutyp Or &H80
                    agent.Write(ODList.CONTROL_SoftwarePositionMaxLimit, 0)
                    agent.Write(ODList.CONTROL_SoftwarePositionMinLimit, 0)
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 2147483647)
                    agent.Write(ODList.CONTROL_PositionMinLimit, Integer.MinValue)
            End Select
        End If

        ' The control word is written after the motor type, so the drive already has the new type
        ' when the mode bits arrive.
        agent.Write(ODList.FEATURE_MotorControlType, changutyp)
        'Encoder type setting
        Dim encTYP As Task(Of Object) = Nothing
        If Revisions.EncoderFeedback > 4 Then
            encTYP = GetValueAsync(ODList.ENCODER_SingleTurnBitLength)
        End If
        ' SelectedItem is an Object compared against strings. When nothing is selected, no case
        ' matches and the encoder type is not written. The display text maps to an EncFdbType
        ' member, and "BiSS-C" maps to BiSSUni.
        Select Case cbb_MT_NewEncoderType.SelectedItem
            Case "Incremental A/B"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.AB)
            Case "Sine/Cosine"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.SinCos)
            Case "BiSS-C"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.BiSSUni)
            Case "Tamagawa"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.TAMAGAWA)
            Case "EnDat"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.EnDAT)
            Case "Resolver"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.Resolver)
            Case "Nikon"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.Nikon)
        End Select

        ' Hide keeps this form instance and its controls for the next use. The Wizard is reopened
        ' only if it is not already showing, with steps 1 to 10 enabled.
        Me.Hide()
        '-----------------------------------------------------------
        'Wizard window re-set
        '-----------------------------------------------------------
        If Not Wizard.Visible Then
            Main.SelectForm("Wizard", False)
            Wizard.SetProcessAndNextBtnEnable(True, "1,2,3,4,5,6,7,8,9,10")
        End If
    End Sub

    ''' <summary>
    ''' Repeats only the linear-motor limit writes of the confirm button. It leaves the control word
    ''' and encoder type alone, and none of the rotary selections triggers any write.
    ''' </summary>
    Private Sub btnWizard_NEW_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ComboBoxGetItem(cbb_MT_NewMotorType, ComboBoxSelectedIndex(cbb_MT_NewMotorType)) = "Rotary type" Then
            Select Case ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
                Case "Normal"
                Case "Only Negative"
                Case "Only Positive"
                Case "Optimized"
            End Select
        Else
            Select Case ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
                Case "Normal"
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 2147483647)
                    agent.Write(ODList.CONTROL_PositionMinLimit, -2147483648)
                ' The "Optimized" sequence first writes the fault enable as 0 with both limits at
                ' 0. It then writes the fault enable as 1 with the full Int32 range.
                Case "Optimized"
                    agent.Write(ODList.CONTROL_PositionFaultEnable, 0)
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 0)
                    agent.Write(ODList.CONTROL_PositionMinLimit, 0)
                    agent.Write(ODList.CONTROL_PositionFaultEnable, 1)
                    agent.Write(ODList.CONTROL_PositionMaxLimit, 2147483647)
                    agent.Write(ODList.CONTROL_PositionMinLimit, -2147483648)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the tab page for the selected encoder and loads that encoder's parameters from the
    ''' drive. It derives a resolution from them, passes it to SetFeedbackNewResolution, then reruns
    ''' NewResolutionSimulator so the new-value boxes follow the new resolution. The tab index order
    ''' matches the combo text order, from 0 for A/B to 6 for Nikon.
    ''' </summary>
    Private Async Sub LoadFeedbackEncoderSetting()
        Dim encoderIndex As Integer = ComboBoxSelectedIndex(cbb_FB_EncoderType)
        Select Case ComboBoxGetItem(cbb_FB_EncoderType, encoderIndex)
            Case "Incremental A/B"
                tabControlSelectedIndexSet(tc_FB_Encoder, 0)
                If Revisions.ControlFunction > 5 Then
                    If MotTyp = MotorType.Rotary Then
                        ' From control-function revision 6 onward, the A/B resolution comes from
                        ' the rotary or linear register, depending on MotTyp. Older drives keep it
                        ' in FEEDBACK_EncoderResolution in thousandths, so a raw 5000 is shown as
                        ' 5.
                        Dim abzRotaryResolution As UInt32 = Await GetValueAsync(ODList.ENCODER_RotaryResolution)
                        ControlText(txt_FB_ABZresolution, CStr(abzRotaryResolution))
                    Else
                        Dim abzLinearResolution As UInt32 = Await GetValueAsync(ODList.ENCODER_LinearResolution)
                        ControlText(txt_FB_ABZresolution, CStr(abzLinearResolution))
                    End If
                Else
                    Dim abzResolution As Single = (Await GetValueAsync(ODList.FEEDBACK_EncoderResolution)) / 1000
                    ControlText(txt_FB_ABZresolution, CStr(abzResolution))
                End If
                SetFeedbackNewResolution(txt_FB_ABZresolution.Text)
                NewResolutionSimulator()
            Case "Sine/Cosine"
                tabControlSelectedIndexSet(tc_FB_Encoder, 1)
                ' All three reads start before any is awaited, so they are in flight together. The
                ' awaits below then collect them in a fixed order.
                Dim sinCosFactorTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_InterpolationFactor)
                Dim sinCosCycleTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_FundamentalCycleCount)
                Dim sinCosResolutionTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_LinearResolution)
                ControlText(txt_FB_SinCosInterpolationFactor, Await sinCosFactorTask)
                ControlText(txt_FB_SinCosFundCycCnt, Await sinCosCycleTask)
                ControlText(txt_FB_SinCosResolution, Await sinCosResolutionTask)
                Dim sinCosFactor As UInt32 = Convert.ToUInt32(txt_FB_SinCosInterpolationFactor.Text)
                Dim sinCosCycle As UInt32 = Convert.ToUInt32(txt_FB_SinCosFundCycCnt.Text)
                ' Sine/cosine counts per revolution are the interpolation factor times the
                ' fundamental cycle count. For example, 1024 × 2048 gives 2097152. A rotary motor
                ' uses this product, while a linear motor uses the drive's linear resolution.
                Dim sinCosCounts As UInt32 = sinCosFactor * sinCosCycle
                If MotTyp = MotorType.Rotary Then
                    SetFeedbackNewResolution(CStr(sinCosCounts))
                Else
                    SetFeedbackNewResolution(txt_FB_SinCosResolution.Text)
                End If
                NewResolutionSimulator()
            Case "BiSS-C"
                tabControlSelectedIndexSet(tc_FB_Encoder, 2)
                Dim bissSTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_SingleTurnBitLength)
                Dim bissMTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_MultiTurnBitLength)
                Dim bissResolutionTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_LinearResolution)
                ControlText(txt_FB_BissSTBitLen, Await bissSTTask)
                ControlText(txt_FB_BissMTBitLen, Await bissMTTask)
                ControlText(txt_FB_BissResolution, Await bissResolutionTask)
                If MotTyp = MotorType.Rotary Then
                    ' Counts per revolution for an absolute encoder are 2 to the power of the
                    ' single-turn bit length. For example, 17 bits gives 131072.
                    SetFeedbackNewResolution(CStr(Math.Pow(2, Convert.ToInt64(txt_FB_BissSTBitLen.Text))))
                Else
                    SetFeedbackNewResolution(txt_FB_BissResolution.Text)
                End If
                NewResolutionSimulator()
            Case "Tamagawa"
                tabControlSelectedIndexSet(tc_FB_Encoder, 3)
                Dim tamagawaSTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_SingleTurnBitLength)
                Dim tamagawaMTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_MultiTurnBitLength)
                Dim tamagawaENIDTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_TamagawaENID)
                ' The drive's ENID text is parsed as hexadecimal and shown with a "0x" prefix.
                ' Convert.ToUInt32 with base 16 accepts that prefix, so WriteFeedbackChanges can
                ' parse the box back. For example, "1A" becomes 26 and is shown as "0x1A".
                Dim tamagawaENID As UInt32 = Convert.ToUInt32(CStr(Await tamagawaENIDTask), 16)
                ControlText(txt_FB_TamagawaSTurnBitLen, Await tamagawaSTTask)
                ControlText(txt_FB_TamagawaMTurnBitLen, Await tamagawaMTTask)
                ControlText(txt_FB_TamagawaENID, "0x" & tamagawaENID.ToString("X"))
                ' Tamagawa always uses 2 to the power of the single-turn bits, whatever the motor
                ' type.
                SetFeedbackNewResolution(CStr(Math.Pow(2, Convert.ToInt64(txt_FB_TamagawaSTurnBitLen.Text))))
                NewResolutionSimulator()
            Case "EnDat"
                tabControlSelectedIndexSet(tc_FB_Encoder, 4)
                Dim enDatSTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_SingleTurnBitLength)
                Dim enDatMTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_MultiTurnBitLength)
                Dim enDatResolutionTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_LinearResolution)
                ControlText(txt_FB_EnDatSTurnBitLen, Await enDatSTTask)
                ControlText(txt_FB_EnDatMTurnBitLen, Await enDatMTTask)
                ControlText(txt_FB_EnDatResolution, Await enDatResolutionTask)
                If MotTyp = MotorType.Rotary Then
                    SetFeedbackNewResolution(CStr(Math.Pow(2, Convert.ToInt64(txt_FB_EnDatSTurnBitLen.Text))))
                Else
                    SetFeedbackNewResolution(txt_FB_EnDatResolution.Text)
                End If
                NewResolutionSimulator()
            Case "Resolver"
                tabControlSelectedIndexSet(tc_FB_Encoder, 5)
                Dim resolverFactorTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_InterpolationFactor)
                Dim resolverCycleTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_FundamentalCycleCount)
                ControlText(txt_FB_ResolverInterpolationFactor, Await resolverFactorTask)
                ControlText(txt_FB_ResolverFundCycleCnt, Await resolverCycleTask)
                Dim resolverFactor As UInt32 = Convert.ToUInt32(txt_FB_ResolverInterpolationFactor.Text)
                Dim resolverCycle As UInt32 = Convert.ToUInt32(txt_FB_ResolverFundCycleCnt.Text)
                ' Resolver counts are computed the same way as sine/cosine counts (factor times
                ' cycles), but always, with no linear branch.
                Dim resolverCounts As UInt32 = resolverFactor * resolverCycle
                SetFeedbackNewResolution(CStr(resolverCounts))
                NewResolutionSimulator()
            Case "Nikon"
                tabControlSelectedIndexSet(tc_FB_Encoder, 6)
                Dim nikonSTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_SingleTurnBitLength)
                Dim nikonMTTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_MultiTurnBitLength)
                Dim nikonTypeTask As Task(Of Object) = GetValueAsync(ODList.ENCODER_NikonType)
                ' The Nikon type code is turned into a combo index: its position in NikonList's
                ' key order. If the key is missing, or is 32768, the index stays 0.
                ' WriteFeedbackChanges maps the index back through the same key order, so the
                ' combo items must match the key order.
                Dim nikonTypeValue As Integer = Await nikonTypeTask
                Dim nikonIndex As Integer = 0
                If SettingFeedback.NikonList.ContainsKey(CUShort(nikonTypeValue)) AndAlso nikonTypeValue <> 32768 Then
                    For i = 0 To SettingFeedback.NikonList.Keys.ToArray.Count - 1
                        If SettingFeedback.NikonList.Keys.ToArray(i) = nikonTypeValue Then
                            nikonIndex = i
                            Exit For
                        End If
                    Next
                End If
                ControlText(txt_FB_NikonSTBitLen, Await nikonSTTask)
                ControlText(txt_FB_NikonMTBitLen, Await nikonMTTask)
                ComboBoxSelectedIndex(cbb_FB_NikonType, nikonIndex)
                SetFeedbackNewResolution(CStr(Math.Pow(2, Convert.ToInt64(txt_FB_NikonSTBitLen.Text))))
                NewResolutionSimulator()
        End Select
    End Sub

    ''' <summary>
    ''' Starts sixteen parameter reads at once, then fills the current resolution and pole pitch
    ''' according to revision and motor type. It converts the rest from counts to user units with
    ''' the Ori_cntToUnit factors, copies in the new resolution and pole pitch, and finally reruns
    ''' the simulator and LoadFeedbackUnit.
    ''' </summary>
    Private Async Sub LoadFeedbackCurrentValue()
        Dim positionMaxTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_PositionMaxLimit)
        Dim positionMinTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_PositionMinLimit)
        Dim softwareMaxTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_SoftwarePositionMaxLimit)
        Dim softwareMinTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_SoftwarePositionMinLimit)
        Dim overPosFaultTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_OverPositionFaultLimit)
        Dim underPosFaultTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_UnderPositionFaultLimit)
        Dim ratedSpeedTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_MotorRatedSpeed)
        Dim overVelocityTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_OverVelocityProtect)
        Dim stuckVelTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_MotorStuckVelocity)
        Dim quickStopDecTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_QuickStopDeceleration)
        Dim homeSpeedSwitchTask As Task(Of Object) = GetValueAsync(ODList.HOMING_SpeedSwitch)
        Dim homeSpeedIndexTask As Task(Of Object) = GetValueAsync(ODList.HOMING_SpeedIndex)
        Dim homeAccTask As Task(Of Object) = GetValueAsync(ODList.HOMING_Acceleration)
        Dim profileVelocityTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_ProfileVelocity)
        Dim profileAccTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_ProfileAcceleration)
        Dim profileDecTask As Task(Of Object) = GetValueAsync(ODList.CONTROL_ProfileDeceleration)
        If Revisions.ControlFunction > 5 Then
            Dim polePitchCountsTask As Task(Of Object) = GetValueAsync(ODList.MOTOR_PolePitchCounts)
            Dim polePitchDivisorTask As Task(Of Object) = GetValueAsync(ODList.MOTOR_PolePitchDivisor)
            Dim countsPerPitch As UInt32 = Await polePitchCountsTask
            Dim pitchDivisor As UInt16 = Await polePitchDivisorTask
            If MotTyp = MotorType.Rotary Then
                Dim curRotaryResolution As UInt32 = Await GetValueAsync(ODList.ENCODER_RotaryResolution)
                ' Rotary pole pairs are round(resolution / counts per pitch × divisor), raised to
                ' 1 when this rounds to 0. For example, 10000 / 2500 × 1 gives 4, while 10000 /
                ' 40000 × 1 gives 0.25, which becomes 0 and then 1. WriteFeedbackChanges stores
                ' counts equal to the resolution, with the pairs as divisor, which inverts this.
                Dim polePairs As UInt16 = CUShort(Math.Round(curRotaryResolution / countsPerPitch * pitchDivisor))
                If polePairs <= 0 Then
                    polePairs = 1
                End If
                countsPerPitch = curRotaryResolution
                pitchDivisor = polePairs
                ControlText(txt_FB_CurrentResolution, CStr(curRotaryResolution))
                ControlText(txt_FB_CurrentPolepitch, CStr(polePairs))
            Else
                Dim curLinearResolution As UInt32 = Await GetValueAsync(ODList.ENCODER_LinearResolution)
                ControlText(txt_FB_CurrentResolution, CStr(curLinearResolution))
                ' Linear pole pitch is counts / divisor / resolution × 1000, rounded to 3
                ' decimals. For example, 30000 counts, divisor 1 and a resolution of 1000000 give
                ' 30.
                ControlText(txt_FB_CurrentPolepitch, CStr(Math.Round(countsPerPitch / pitchDivisor / curLinearResolution * 1000, 3)))
            End If
        Else
            Dim oldResolutionTask As Task(Of Object) = GetValueAsync(ODList.FEEDBACK_EncoderResolution)
            Dim oldPolePitchTask As Task(Of Object) = GetValueAsync(ODList.MOTOR_PolePitch)
            ' Older drives store resolution in thousandths, and the pole pitch is multiplied by
            ' resolution / 1000. For example, a raw 5000 gives 5.0, and a pitch of 6 then shows as
            ' 0.03.
            Dim curResolution As Single = (Await oldResolutionTask) / 1000
            ControlText(txt_FB_CurrentResolution, DecimalRounding(curResolution, 3))
            Dim curPolePitch As Single = Await oldPolePitchTask
            curPolePitch = curPolePitch * curResolution / 1000
            ControlText(txt_FB_CurrentPolepitch, DecimalRounding(curPolePitch, 3))
        End If
        Dim motorControlType As UInt16 = Await GetValueAsync(ODList.FEATURE_MotorControlType)
        Dim softwareMaxValue As Integer = Await softwareMaxTask
        Dim softwareMinValue As Integer = Await softwareMinTask
        Dim nikbin = (motorControlType And &H40) > 0
        Dim onpos = (motorControlType And &H80) > 0
        ' The modulo limits are shown in raw counts, with no unit conversion. They are also copied
        ' into the new boxes as starting values.
        Dim moduloMax As Integer = Await positionMaxTask
        Dim moduloMin As Integer = Await positionMinTask
        ControlText(txt_FB_CurrentModuloMax, CStr(moduloMax))
        ControlText(txt_FB_CurrentModuloMin, CStr(moduloMin))
        ControlText(txt_FB_NewModuloMax, CStr(moduloMax))
        ControlText(txt_FB_NewModuloMin, CStr(moduloMin))
        Dim overPosFault As Integer = Await overPosFaultTask
        Dim underPosFault As Integer = Await underPosFaultTask
        ' The fault limits use the position factor, speeds use the velocity factor and
        ' decelerations use the acceleration factor. Rounding varies by field: 3 decimals, 5 for
        ' stuck velocity, and up to 4 significant decimals through the "0.####" format.
        ControlText(txt_FB_CurrentOverPosFaultLimit, DecimalRounding(overPosFault * Ori_cntToUnitP, 3))
        ControlText(txt_FB_CurrentUnderPosFaultLimit, DecimalRounding(underPosFault * Ori_cntToUnitP, 3))
        Dim ratedSpeed As Integer = Await ratedSpeedTask
        ControlText(txt_FB_CurrentMotorRatedSpeed, CStr(Math.Round(ratedSpeed * Ori_cntToUnitV, 3)))
        Dim overVelocity As UInt32 = Await overVelocityTask
        ControlText(txt_FB_CurrentOverVelocityProtect, CStr(Math.Round(overVelocity * Ori_cntToUnitV, 3)))
        Dim stuckVel As UInt32 = Await stuckVelTask
        ControlText(txt_FB_CurrentMotorStuckVel, CStr(Math.Round(stuckVel * Ori_cntToUnitV, 5)))
        Dim quickStopDec As UInt32 = Await quickStopDecTask
        ControlText(txt_FB_CurrentQuickStopDec, CStr(Math.Round(quickStopDec * Ori_cntToUnitA, 3)))
        ControlText(txt_FB_CurrentHomeSpeedSwitch, Format((Await homeSpeedSwitchTask) * Ori_cntToUnitV, "0.####"))
        ControlText(txt_FB_CurrentHomeSpeedIndex, Format((Await homeSpeedIndexTask) * Ori_cntToUnitV, "0.####"))
        ControlText(txt_FB_CurrentHomeAcc, Format((Await homeAccTask) * Ori_cntToUnitA, "0.####"))
        ControlText(txt_FB_CurrentProfileVelocity, CStr(Math.Round((Await profileVelocityTask) * Ori_cntToUnitV, 3)))
        ControlText(txt_FB_CurrentProfileAcc, CStr(Math.Round((Await profileAccTask) * Ori_cntToUnitA, 3)))
        ControlText(txt_FB_CUrrentProfileDec, CStr(Math.Round((Await profileDecTask) * Ori_cntToUnitA, 3)))
        ' The new resolution and pole pitch are copied from SettingFeedback's boxes.
        ' NewResolutionSimulator parses the resolution box, which is why the loop below waits for
        ' both to hold text.
        ControlText(txt_FB_NewResolution, SettingFeedback.txtMotorEncoderResolution.Text)
        ControlText(txt_FB_NewPolepitch, SettingFeedback.txtMotorPolePitch.Text)
        ' This waits in 20 ms steps without blocking the UI thread and only carries on once both
        ' new-value boxes hold text.
        Do
            Await Task.Delay(20)
        Loop While txt_FB_NewResolution.Text = "" OrElse txt_FB_NewPolepitch.Text = ""
        NewResolutionSimulator()
        LoadFeedbackUnit()
    End Sub

    ''' <summary>
    ''' Builds the New_* count-to-unit and unit-to-count factors, then fills every new-value box in
    ''' FBarray with its current value rescaled by the ratio Ori_unitToCnt × New_cntToUnit. Values
    ''' outside TextValueCheck's range are clamped and marked yellow. Several limits also chain:
    ''' over-velocity caps rated speed, rated speed caps profile velocity, and quick-stop
    ''' deceleration caps profile acceleration and deceleration.
    ''' </summary>
    Private Async Sub NewResolutionSimulator()
        Dim newMotorType As MotorType = MotorType.Linear
        Dim newRotaryResolution As UInt32 = 0
        Dim newLinearResolution As UInt32 = 0
        Dim unitScale As Double = 1
        Dim oldResolution As Single = Await GetValueAsync(ODList.FEEDBACK_EncoderResolution)
        ' The fallback factors come from the old-style resolution register, divided by 1000000,
        ' with the same value for position, velocity and acceleration. From revision 6 onward they
        ' are replaced below.
        Dim cntToUnit As Single = oldResolution / 1000000
        Dim unitToCnt As Single = 1000000 / oldResolution
        New_cntToUnitP = cntToUnit
        New_cntToUnitV = cntToUnit
        New_cntToUnitA = cntToUnit
        New_unitToCntP = unitToCnt
        New_unitToCntV = unitToCnt
        New_unitToCntA = unitToCnt
        If Revisions.ControlFunction > 5 Then
            ' CUInt needs txt_FB_NewResolution to hold a number, so an empty box would fail here.
            newRotaryResolution = CUInt(txt_FB_NewResolution.Text)
            newLinearResolution = CUInt(txt_FB_NewResolution.Text)
            ' The motor type comes from the drive's COMMAND_MotorType, not from MotTyp, so it
            ' reflects whatever btnWizard_NEW_yes_Click last wrote.
            newMotorType = CType(Await GetValueAsync(ODList.COMMAND_MotorType), MotorType)
            unitScale = 1000
            If newMotorType = MotorType.Rotary Then
                ' Rotary position uses 360 / resolution units per count, and velocity and
                ' acceleration use 1 / resolution. For example, 20000 counts gives 0.018 per count
                ' for position.
                New_cntToUnitP = 360 / newRotaryResolution
                New_cntToUnitV = 1 / newRotaryResolution
                New_cntToUnitA = 1 / newRotaryResolution
                New_unitToCntP = newRotaryResolution / 360
                New_unitToCntV = newRotaryResolution
                New_unitToCntA = newRotaryResolution
                unitToCnt = newRotaryResolution
            Else
                ' Linear factors use a scale of 1000 for all three kinds. For example, a
                ' resolution of 1000000 gives 0.001 units per count.
                New_cntToUnitP = unitScale / newLinearResolution
                New_cntToUnitV = unitScale / newLinearResolution
                New_cntToUnitA = unitScale / newLinearResolution
                New_unitToCntP = newLinearResolution / unitScale
                New_unitToCntV = newLinearResolution / unitScale
                New_unitToCntA = newLinearResolution / unitScale
                unitToCnt = newLinearResolution / unitScale
            End If
        End If
        ' The loop walks FBarray right after this binder call. Each entry pairs a current box and
        ' a new box with a conversion kind of "P", "V" or "A", and any other kind keeps a ratio of
        ' 1.
        SetFeedbackDataChangedTextboxBinder()
        Dim outOfRange As Boolean = False
        For i = 0 To FBarray.Length - 1
            Dim limitValue As Double = 0
            Dim ratio As Double = 1
            Select Case FBarray(i).cvrtStr
                Case "P"
                    ' The ratio turns an old-unit value into counts and then into new units,
                    ' rounded to 6 decimals. For example, with Ori_unitToCntP = 10000/360 and a
                    ' new rotary resolution of 20000, the ratio is 0.5, so "90.0" becomes "45.0".
                    ratio = Math.Round(Ori_unitToCntP * New_cntToUnitP, 6)
                Case "V"
                    ratio = Math.Round(Ori_unitToCntV * New_cntToUnitV, 6)
                Case "A"
                    ratio = Math.Round(Ori_unitToCntA * New_cntToUnitA, 6)
            End Select
            FBarray(i).NewTxt.BackColor = SystemColors.Window
            Dim digits As Integer = 3
            ' The new value keeps as many decimals as the current text has after its first dot, so
            ' "12.50" keeps 2. Text without a dot uses 3 decimals.
            If FBarray(i).CurTxt.Text.IndexOf(".") > -1 Then
                Dim decimalParts() As String = FBarray(i).CurTxt.Text.Split("."c)
                digits = decimalParts(1).Length
            End If
            Dim newValue As String = DecimalRounding(Val(FBarray(i).CurTxt.Text) * ratio, CUShort(digits))
            ' When the check fails, the box is marked yellow and shows limitValue instead, rounded
            ' to the same number of decimals.
            If TextValueCheck(limitValue, FBarray(i).NewTxt, newValue) Then
                ControlText(FBarray(i).NewTxt, newValue)
            Else
                FBarray(i).NewTxt.BackColor = Color.Yellow
                ControlText(FBarray(i).NewTxt, DecimalRounding(Val(limitValue), CUShort(digits)))
                outOfRange = True
            End If
            If FBarray(i).NewTxt Is txt_FB_NewOverVelocityProtect Then
                If IsNumeric(txt_FB_NewOverVelocityProtect.Text) AndAlso CDbl(txt_FB_NewOverVelocityProtect.Text) <> 0 Then
                    ' The rated speed range is at least one count in new velocity units. At most,
                    ' it is the new over-velocity value, or the count equivalent of Int32.MaxValue
                    ' when over-velocity is blank or zero.
                    TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, txt_FB_NewOverVelocityProtect.Text)
                Else
                    TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV)
                End If
                Dim ratedSpeedLimit As Double = 0
                Dim ratedSpeedValue As String = DecimalRounding(Val(txt_FB_CurrentMotorRatedSpeed.Text) * (Ori_unitToCntV * New_cntToUnitV), 3)
                If TextValueCheck(ratedSpeedLimit, txt_FB_NewMotorRatedSpeed, ratedSpeedValue) Then
                    ControlText(txt_FB_NewMotorRatedSpeed, ratedSpeedValue)
                Else
                    txt_FB_NewMotorRatedSpeed.BackColor = Color.Yellow
                    ControlText(txt_FB_NewMotorRatedSpeed, DecimalRounding(Val(ratedSpeedLimit), 3))
                    outOfRange = True
                End If
            End If
            If FBarray(i).NewTxt Is txt_FB_NewMotorRatedSpeed Then
                ' Profile velocity is recomputed each time, with the new rated speed just set as
                ' its upper bound.
                TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)
                Dim profileVelocityLimit As Double = 0
                Dim profileVelocityValue As String = DecimalRounding(Val(txt_FB_CurrentProfileVelocity.Text) * (Ori_unitToCntV * New_cntToUnitV), 3)
                If TextValueCheck(profileVelocityLimit, txt_FB_NewProfileVelocity, profileVelocityValue) Then
                    ControlText(txt_FB_NewProfileVelocity, profileVelocityValue)
                Else
                    txt_FB_NewProfileVelocity.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileVelocity, DecimalRounding(Val(profileVelocityLimit), 3))
                    outOfRange = True
                End If
            End If
            If FBarray(i).NewTxt Is txt_FB_NewQuickStopDec Then
                ' Profile acceleration and deceleration are each capped by the new quick-stop
                ' deceleration, and are recomputed from their current values with the acceleration
                ' ratio.
                TextBoxLimiter(txt_FB_NewProfileAcc, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)
                Dim profileLimit As Double = 0
                Dim profileValue As String = DecimalRounding(Val(txt_FB_CurrentProfileAcc.Text) * (Ori_unitToCntA * New_cntToUnitA), 3)
                If TextValueCheck(profileLimit, txt_FB_NewProfileAcc, profileValue) Then
                    ControlText(txt_FB_NewProfileAcc, profileValue)
                Else
                    txt_FB_NewProfileAcc.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileAcc, DecimalRounding(Val(profileLimit), 3))
                    outOfRange = True
                End If
                TextBoxLimiter(txt_FB_NewProfileDec, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text)
                profileLimit = 0
                profileValue = DecimalRounding(Val(txt_FB_CUrrentProfileDec.Text) * (Ori_unitToCntA * New_cntToUnitA), 3)
                If TextValueCheck(profileLimit, txt_FB_NewProfileDec, profileValue) Then
                    ControlText(txt_FB_NewProfileDec, profileValue)
                Else
                    txt_FB_NewProfileDec.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileDec, DecimalRounding(Val(profileLimit), 3))
                    outOfRange = True
                End If
            End If
        Next
        ' The postscript label is cleared only when nothing was clamped. Otherwise it keeps
        ' whatever text it had.
        If Not outOfRange Then
            ControlText(lbl_FB_Postscript, "")
        End If
    End Sub

    ''' <summary>
    ''' Writes the feedback settings to the drive. The order is: drive status reset if the encoder
    ''' type changed, then resolution and pole pitch, then encoder parameters followed by the
    ''' encoder-type command, and finally each motion limit converted to counts. Between motion
    ''' writes, stepEvent.WaitOne(50) blocks the calling thread for up to 50 ms each time.
    ''' </summary>
    Private Async Sub WriteFeedbackChanges()
        If txt_FB_OriEncoderType.Text <> ComboBoxGetItem(cbb_FB_EncoderType, ComboBoxSelectedIndex(cbb_FB_EncoderType)) Then
            agent.Write(ODList.INFO_DriveStatus, 0)
        End If
        If Revisions.ControlFunction > 5 Then
            Dim newResolutionValue As UInt32 = CUInt(txt_FB_NewResolution.Text)
            If MotTyp = MotorType.Rotary Then
                ' Resolutions above Int32.MaxValue are written as Int32.MaxValue. For a rotary
                ' motor, the pole-pitch counts equal the resolution and the divisor is the
                ' pole-pair count from the box.
                agent.Write(ODList.MOTOR_PolePitchCounts, IIf(newResolutionValue > 2147483647, Integer.MaxValue, newResolutionValue))
                agent.Write(ODList.MOTOR_PolePitchDivisor, txt_FB_NewPolepitch.Text)
                agent.Write(ODList.ENCODER_RotaryResolution, IIf(newResolutionValue > 2147483647, Integer.MaxValue, newResolutionValue))
                ChangeRotaryResolution(newResolutionValue)
            Else
                agent.Write(ODList.ENCODER_LinearResolution, IIf(newResolutionValue > 2147483647, Integer.MaxValue, newResolutionValue))
                ChangeLinearResolution(newResolutionValue)
                ' Linear pole-pitch counts are pitch × resolution / 1000, written as a numerator
                ' over a power of ten. For example, pitch 30.5 with resolution 1000 gives 30.5,
                ' which is written as 305 over 10.
                Dim pitchCounts As Double = Val(txt_FB_NewPolepitch.Text) * Val(newResolutionValue) / 1000
                Dim pitchCountsText As String = pitchCounts.ToString()
                Dim decimalDigits As Integer = 0
                Dim pitchNumerator As UInt32 = 1
                Dim pitchDenominator As UInt32 = 1
                If pitchCountsText.Contains(".") Then
                    decimalDigits = pitchCountsText.Length - (pitchCountsText.IndexOf(".") + 1)
                    ' Decimal digits are dropped while there are more than 9, or while the scaled
                    ' numerator would exceed Int32.MaxValue. This keeps both parts within range.
                    Do While decimalDigits > 0 AndAlso (decimalDigits > 9 OrElse CDbl(pitchCountsText) * Math.Pow(10, decimalDigits) > 2147483647)
                        decimalDigits -= 1
                    Loop
                    ' If even the fewest remaining digits still overflow, the numerator is pinned
                    ' at Int32.MaxValue, and the denominator stays 10 to that digit count.
                    If CDbl(pitchCountsText) * Math.Pow(10, decimalDigits) > 2147483647 Then
                        pitchNumerator = 2147483647
                    Else
                        pitchNumerator = CUInt(CDbl(pitchCountsText) * Math.Pow(10, decimalDigits))
                    End If
                    pitchDenominator = CUInt(Math.Pow(10, decimalDigits))
                ElseIf Val(pitchCountsText) > 2147483647 Then
                    pitchNumerator = 2147483647
                Else
                    pitchNumerator = CUInt(Val(pitchCountsText))
                End If
                agent.Write(ODList.MOTOR_PolePitchCounts, pitchNumerator)
                agent.Write(ODList.MOTOR_PolePitchDivisor, pitchDenominator)
            End If
        Else
            ' Older drives keep the physical pitch by rescaling the stored pole pitch. With an old
            ' raw resolution of 5000 and pitch 6, the physical value is 30. A new resolution of
            ' 10.0 is stored as 10000, and the pitch becomes 3.
            Dim oldPolePitch As Single = Await GetValueAsync(ODList.MOTOR_PolePitch)
            Dim oldResolutionValue As UInt32 = Await GetValueAsync(ODList.FEEDBACK_EncoderResolution)
            oldPolePitch = oldResolutionValue / 1000 * oldPolePitch
            oldResolutionValue = CUInt(CDbl(txt_FB_NewResolution.Text) * 1000)
            agent.Write(ODList.FEEDBACK_EncoderResolution, oldResolutionValue)
            oldPolePitch = oldPolePitch / (oldResolutionValue / 1000)
            agent.Write(ODList.MOTOR_PolePitch, oldPolePitch)
        End If
        ' Each encoder's own parameters are written before COMMAND_ChangeEncoderType, so the
        ' change command is always the last write of its case.
        Select Case ComboBoxGetItem(cbb_FB_EncoderType, ComboBoxSelectedIndex(cbb_FB_EncoderType))
            Case "Incremental A/B"
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.AB)
            Case "Sine/Cosine"
                agent.Write(ODList.ENCODER_InterpolationFactor, txt_FB_SinCosInterpolationFactor.Text)
                agent.Write(ODList.ENCODER_FundamentalCycleCount, txt_FB_SinCosFundCycCnt.Text)
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.SinCos)
            Case "BiSS-C"
                agent.Write(ODList.ENCODER_SingleTurnBitLength, txt_FB_BissSTBitLen.Text)
                agent.Write(ODList.ENCODER_MultiTurnBitLength, txt_FB_BissMTBitLen.Text)
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.BiSSUni)
            Case "Tamagawa"
                agent.Write(ODList.ENCODER_SingleTurnBitLength, txt_FB_TamagawaSTurnBitLen.Text)
                agent.Write(ODList.ENCODER_MultiTurnBitLength, txt_FB_TamagawaMTurnBitLen.Text)
                Dim newTamagawaENID As UInt32 = Convert.ToUInt32(txt_FB_TamagawaENID.Text, 16)
                agent.Write(ODList.ENCODER_TamagawaENID, newTamagawaENID)
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.TAMAGAWA)
            Case "EnDat"
                agent.Write(ODList.ENCODER_SingleTurnBitLength, txt_FB_EnDatSTurnBitLen.Text)
                agent.Write(ODList.ENCODER_MultiTurnBitLength, txt_FB_EnDatMTurnBitLen.Text)
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.EnDAT)
            Case "Resolver"
                agent.Write(ODList.ENCODER_InterpolationFactor, txt_FB_ResolverInterpolationFactor.Text)
                agent.Write(ODList.ENCODER_FundamentalCycleCount, txt_FB_ResolverFundCycleCnt.Text)
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.Resolver)
            Case "Nikon"
                agent.Write(ODList.ENCODER_SingleTurnBitLength, txt_FB_NikonSTBitLen.Text)
                agent.Write(ODList.ENCODER_MultiTurnBitLength, txt_FB_NikonMTBitLen.Text)
                ' The combo index is mapped back to a NikonList key in the same order used on
                ' load. ElementAtOrDefault returns the default key when the index is out of range,
                ' for example -1.
                agent.Write(ODList.ENCODER_NikonType, SettingFeedback.NikonList.Keys.ElementAtOrDefault(ComboBoxSelectedIndex(cbb_FB_NikonType)))
                agent.Write(ODList.COMMAND_ChangeEncoderType, EncFdbType.Nikon)
        End Select
        Dim selectedEncoder As String = ComboBoxGetItem(cbb_FB_EncoderType, ComboBoxSelectedIndex(cbb_FB_EncoderType))
        If MotTyp = MotorType.Rotary Then
            ' Modulo limits are written as raw counts, truncated by Fix. This happens only for a
            ' rotary motor with an A/B, sine/cosine or resolver encoder.
            If selectedEncoder = "Incremental A/B" OrElse selectedEncoder = "Sine/Cosine" OrElse selectedEncoder = "Resolver" Then
                agent.Write(ODList.CONTROL_PositionMaxLimit, Fix(txt_FB_NewModuloMax.Text))
                stepEvent.WaitOne(50)
                agent.Write(ODList.CONTROL_PositionMinLimit, Fix(txt_FB_NewModuloMin.Text))
                stepEvent.WaitOne(50)
            End If
        End If
        ' Each value is converted to counts with the New_unitToCnt factor for its kind and
        ' truncated toward zero. For example, 12.34 × 1000 gives 12340.
        agent.Write(ODList.CONTROL_OverPositionFaultLimit, Fix(CDbl(txt_FB_NewOverPosFaultLimit.Text) * New_unitToCntP))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_UnderPositionFaultLimit, Fix(CDbl(txt_FB_NewUnderPosFaultLimit.Text) * New_unitToCntP))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_MotorRatedSpeed, Fix(CDbl(txt_FB_NewMotorRatedSpeed.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_OverVelocityProtect, Fix(CDbl(txt_FB_NewOverVelocityProtect.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_QuickStopDeceleration, Fix(CDbl(txt_FB_NewQuickStopDec.Text) * New_unitToCntA))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_MotorStuckVelocity, Fix(CDbl(txt_FB_NewMotorStuckVel.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.HOMING_SpeedSwitch, Fix(CDbl(txt_FB_NewHomeSpeedSwitch.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.HOMING_SpeedIndex, Fix(CDbl(txt_FB_NewHomeSpeedIndex.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.HOMING_Acceleration, Fix(CDbl(txt_FB_NewHomeAcc.Text) * New_unitToCntA))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_ProfileVelocity, Fix(CDbl(txt_FB_NewProfileVelocity.Text) * New_unitToCntV))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_ProfileAcceleration, Fix(CDbl(txt_FB_NewProfileAcc.Text) * New_unitToCntA))
        stepEvent.WaitOne(50)
        agent.Write(ODList.CONTROL_ProfileDeceleration, Fix(CDbl(txt_FB_NewProfileDec.Text) * New_unitToCntA))
        stepEvent.WaitOne(50)
        ' InitUnit runs only after every write has been issued. The Wizard reopens with steps 4 to
        ' 10 enabled, whereas the motor-type path enables steps 1 to 10.
        InitUnit()
        Me.Hide()
        '-----------------------------------------------------------
        'Wizard window re-set
        '-----------------------------------------------------------
        If Not Wizard.Visible Then
            Main.SelectForm("Wizard", False)
            Wizard.SetProcessAndNextBtnEnable(True, "4,5,6,7,8,9,10")
        End If
    End Sub

End Class
