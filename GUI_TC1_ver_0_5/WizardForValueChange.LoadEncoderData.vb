' Fills the feedback page of the value-change wizard from the drive's current encoder setting. The
' method first builds the encoder-type combo box from the supported-encoder table, then reads the
' drive's encoder code and uses it to pick the matching tab, combo entry and parameter boxes.
' Parameter values are copied from the text boxes and combo box of the SettingFeedback form, so
' that form must already hold current data. The combo's change handler is detached for the whole
' fill so that these programmatic selections do not run the user-change logic.
Imports ComLib.ModuleSystem

Partial Public Class WizardForValueChange
    Inherits Form

    '==================================================
    '==================================================
    '======================= FB =======================
    '==================================================
    '==================================================
#Region "FB"

    '======== Load & Set LUTs
    Async Sub LoadFeedback_EncoderData()

        ' Detach before the Await so the handler stays off while the value is read and while the
        ' combo is cleared and refilled.
        RemoveHandler cbb_FB_EncoderType.SelectedIndexChanged, AddressOf cbb_FB_EncoderType_SelectedIndexChanged
        ' Asynchronously reads the encoder code currently set on the drive; the Select Case below
        ' treats 0 to 6 as known types.
        Dim Encoder As UShort = Await ModuleDataReader.GetValueAsync(CType(3149824UI, ComLib.ODList))
        Dim tmp_SupportEncoder_LUT(ModuleReadOnlyData.SupportEncoder_LUT.Count - 1) As UShort

        tmp_SupportEncoder_LUT = ModuleReadOnlyData.SupportEncoder_LUT

        Dim i As Integer

        ' Rebuild the list from scratch so repeated loads do not duplicate entries.
        ComboBoxClear(cbb_FB_EncoderType)
        For i = 0 To tmp_SupportEncoder_LUT.Count - 1

            Select Case tmp_SupportEncoder_LUT(i)
                Case 0
                    ComboBoxAddItem(cbb_FB_EncoderType, "Incremental A/B")
                Case 1
                    ComboBoxAddItem(cbb_FB_EncoderType, "Sine/Cosine")
                Case 2
                    ComboBoxAddItem(cbb_FB_EncoderType, "BiSS-C")
                Case 3
                    ComboBoxAddItem(cbb_FB_EncoderType, "Tamagawa")
                Case 4
                    ' Codes 4 to 6 are listed only when the EncoderFeedback revision is above 5;
                    ' for older revisions these codes add nothing, not even Unknown.
                    If ModuleReadOnlyData.Revisions.EncoderFeedback > 5 Then ComboBoxAddItem(cbb_FB_EncoderType, "EnDat")
                Case 5
                    If ModuleReadOnlyData.Revisions.EncoderFeedback > 5 Then ComboBoxAddItem(cbb_FB_EncoderType, "Resolver")
                Case 6
                    If ModuleReadOnlyData.Revisions.EncoderFeedback > 5 Then ComboBoxAddItem(cbb_FB_EncoderType, "Nikon")
                Case Else
                    ' Any number of unrecognized codes yields a single Unknown entry, e.g. a table
                    ' {0, 2, 9, 12} gives Incremental A/B, BiSS-C, Unknown.
                    If Not (cbb_FB_EncoderType.Items.Contains("Unknown")) Then
                        ComboBoxAddItem(cbb_FB_EncoderType, "Unknown")
                    End If
            End Select
        Next

        ' Each known code selects the tab of the same index and the combo item found by its
        ' display name rather than by position, because the list may skip unsupported types.
        Select Case Encoder
            Case 0
                ControlText(txt_FB_OriEncoderType, "Incremental A/B")
                tabControlSelectedIndexSet(tc_FB_Encoder, 0)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Incremental A/B"))
                ' Incremental, Sine/Cosine, BiSS-C and EnDat all show the shared motor encoder
                ' resolution; Tamagawa, Resolver and Nikon use only their own fields.
                ControlText(txt_FB_ABZresolution, SettingFeedback.txtMotorEncoderResolution.Text)
                ControlText(txt_FB_ABZpolepitch, SettingFeedback.txtMotorPolePitch.Text)

            Case 1
                ControlText(txt_FB_OriEncoderType, "Sine/Cosine")
                tabControlSelectedIndexSet(tc_FB_Encoder, 1)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Sine/Cosine"))
                ControlText(txt_FB_SinCosInterpolationFactor, SettingFeedback.txtInterpolationFactor.Text)
                ControlText(txt_FB_SinCosFundCycCnt, SettingFeedback.txtFundCycCnt.Text)
                ControlText(txt_FB_SinCosResolution, SettingFeedback.txtMotorEncoderResolution.Text)

            Case 2
                ControlText(txt_FB_OriEncoderType, "BiSS-C")
                tabControlSelectedIndexSet(tc_FB_Encoder, 2)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "BiSS-C"))
                ControlText(txt_FB_BissSTBitLen, SettingFeedback.txtBissSTBitLen.Text)
                ControlText(txt_FB_BissMTBitLen, SettingFeedback.txtBissMTBitLen.Text)
                ControlText(txt_FB_BissResolution, SettingFeedback.txtMotorEncoderResolution.Text)

            Case 3
                ControlText(txt_FB_OriEncoderType, "Tamagawa")
                tabControlSelectedIndexSet(tc_FB_Encoder, 3)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Tamagawa"))
                ControlText(txt_FB_TamagawaSTurnBitLen, SettingFeedback.txtTWASTBitLen.Text)
                ControlText(txt_FB_TamagawaMTurnBitLen, SettingFeedback.txtTWAMTBitLen.Text)
                ControlText(txt_FB_TamagawaENID, SettingFeedback.txtTWAENID.Text)

            Case 4
                ControlText(txt_FB_OriEncoderType, "EnDat")
                tabControlSelectedIndexSet(tc_FB_Encoder, 4)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "EnDat"))
                ControlText(txt_FB_EnDatSTurnBitLen, SettingFeedback.txtEnDAT_STbitLen.Text)
                ControlText(txt_FB_EnDatMTurnBitLen, SettingFeedback.txtEnDAT_MTbitLen.Text)
                ControlText(txt_FB_EnDatResolution, SettingFeedback.txtMotorEncoderResolution.Text)

            Case 5
                ControlText(txt_FB_OriEncoderType, "Resolver")
                tabControlSelectedIndexSet(tc_FB_Encoder, 5)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Resolver"))
                ControlText(txt_FB_ResolverInterpolationFactor, SettingFeedback.txtResolverInterpolationFactor.Text)
                ControlText(txt_FB_ResolverFundCycleCnt, SettingFeedback.txtResolverFundCycCnt.Text)

            Case 6
                ControlText(txt_FB_OriEncoderType, "Nikon")
                tabControlSelectedIndexSet(tc_FB_Encoder, 6)

                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Nikon"))
                ControlText(txt_FB_NikonSTBitLen, SettingFeedback.txtNikonSTBitLen.Text)
                ControlText(txt_FB_NikonMTBitLen, SettingFeedback.txtNikonMTBitLen.Text)
                ' Copies the Nikon type by index, so both combo boxes must list the same items in
                ' the same order.
                ComboBoxSelectedIndex(cbb_FB_NikonType, ComboBoxSelectedIndex(SettingFeedback.cbbNikonType))
                ' Calls the Nikon handler directly with no event args so the controls that depend
                ' on the Nikon type are refreshed for the copied selection.
                cbb_FB_NikonType_SelectedIndexChanged(cbb_FB_NikonType, Nothing)

            Case Else
                ' An unrecognized code falls back to the last tab, whatever the tab count is.
                tabControlSelectedIndexSet(tc_FB_Encoder, tc_FB_Encoder.TabCount - 1)
                ComboBoxSelectedIndex(cbb_FB_EncoderType, ComboboxFindString(cbb_FB_EncoderType, "Unknown"))
        End Select

        ' Seeds the new-resolution display with the motor encoder resolution for every case,
        ' including unknown codes.
        ControlText(txt_FB_ShowNewResolution, SettingFeedback.txtMotorEncoderResolution.Text)
        ' Removing before adding leaves exactly one subscription, because removing a handler that
        ' is not attached does nothing.
        RemoveHandler cbb_FB_EncoderType.SelectedIndexChanged, AddressOf cbb_FB_EncoderType_SelectedIndexChanged
        AddHandler cbb_FB_EncoderType.SelectedIndexChanged, AddressOf cbb_FB_EncoderType_SelectedIndexChanged

    End Sub

#End Region

End Class
