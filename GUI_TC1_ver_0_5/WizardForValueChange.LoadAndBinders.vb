' Runs the value-change wizard form. On load it fills a 12-entry table that pairs each new-value
' textbox with its current-value textbox, and it hides the titles of the tab controls. Each time
' the form is shown it calls Main.DeActivateForm and attaches the agent's WriteOK and ErrorMessage
' handlers. Hiding detaches them, cancels the dialog and calls Main.ReActivateForm.
' SetFeedbackEncoderDataBinder ties each encoder textbox to an update routine plus either a
' validator, a numeric range or a regex. A new resolution goes through SetFeedbackNewResolution
' and is then recomputed by NewResolutionSimulator.
Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    Private Sub WizardForValueChange_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' ReDim to 11 gives indices 0 through 11, one slot for each of the twelve entries below.
        ' Each entry holds the new box, the matching current box and a one-letter code (P, V or A)
        ' shared by entries of the same kind; only entry 2 passes the extra True.
        ReDim FBarray(11)
        FBarray(0) = New FeedbackTextboxStorage(txt_FB_NewOverPosFaultLimit, txt_FB_CurrentOverPosFaultLimit, "P")
        FBarray(1) = New FeedbackTextboxStorage(txt_FB_NewUnderPosFaultLimit, txt_FB_CurrentUnderPosFaultLimit, "P")
        FBarray(2) = New FeedbackTextboxStorage(txt_FB_NewOverVelocityProtect, txt_FB_CurrentOverVelocityProtect, "V", True)
        FBarray(3) = New FeedbackTextboxStorage(txt_FB_NewQuickStopDec, txt_FB_CurrentQuickStopDec, "A")
        FBarray(4) = New FeedbackTextboxStorage(txt_FB_NewMotorStuckVel, txt_FB_CurrentMotorStuckVel, "V")
        FBarray(5) = New FeedbackTextboxStorage(txt_FB_NewMotorRatedSpeed, txt_FB_CurrentMotorRatedSpeed, "V")
        FBarray(6) = New FeedbackTextboxStorage(txt_FB_NewHomeSpeedSwitch, txt_FB_CurrentHomeSpeedSwitch, "V")
        FBarray(7) = New FeedbackTextboxStorage(txt_FB_NewHomeSpeedIndex, txt_FB_CurrentHomeSpeedIndex, "V")
        FBarray(8) = New FeedbackTextboxStorage(txt_FB_NewHomeAcc, txt_FB_CurrentHomeAcc, "A")

        FBarray(9) = New FeedbackTextboxStorage(txt_FB_NewProfileVelocity, txt_FB_CurrentProfileVelocity, "V")
        FBarray(10) = New FeedbackTextboxStorage(txt_FB_NewProfileAcc, txt_FB_CurrentProfileAcc, "A")
        FBarray(11) = New FeedbackTextboxStorage(txt_FB_NewProfileDec, txt_FB_CUrrentProfileDec, "A")

        tcHideTitle(tcDivider)
        ' The region clips the divider to a single page's bounds, so only that page's area is
        ' drawn; it starts on the motor-type page.
        tcDivider.Region = New Region(tpMotorType.Bounds)
        tcHideTitle(tc_FB_Encoder)
    End Sub

    Private Sub WizardForValueChange_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            Main.DeActivateForm()
            ' Each showing resets the clip to the feedback page, whatever page was visible the
            ' last time.
            tcDivider.Region = New Region(tpFeedback.Bounds)

            ' Removing before adding keeps exactly one subscription of each handler after repeated
            ' showings. Without it, a second showing would attach the handlers again and they
            ' would run twice per event.
            RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
            AddHandler agent.WriteOK, AddressOf agent_WriteOK
            RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
            AddHandler agent.ErrorMessage, AddressOf agent_ErrorMessage


        Else
            ' Once hidden, the form no longer receives the agent's write or error events.
            RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
            RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
            ' Ends ShowDialog as hiding a dialog does in .NET; under Mono a hidden dialog would
            ' keep every other window disabled.
            DialogResult = DialogResult.Cancel
            Main.ReActivateForm()

        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Hiding is the whole cancel path, because VisibleChanged then detaches the handlers, sets
        ' the result and reactivates the main form.
        Me.Hide()
    End Sub

    Private Sub cbb_MT_NewMotorType_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cbb_MT_NewMotorType.SelectionChangeCommitted
        ' The motor-type choice changes the rotary modes only when the ControlFunction revision is
        ' above 5.
        If Revisions.ControlFunction > 5 Then
            Select Case cbb_MT_NewMotorType.Items(cbb_MT_NewMotorType.SelectedIndex)
                Case "Linear type"
                    ' With four modes, removing index 2 twice drops the third item, then the
                    ' former fourth item, which has shifted into index 2. This leaves the first
                    ' two modes. The count check means a repeated Linear selection changes
                    ' nothing.
                    If cbb_MT_NewRotaryMode.Items.Count = 4 Then
                        cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                        cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                    End If
                    ' FindString matches by prefix, so the mode shown resets to the first item
                    ' that starts with "Normal".
                    cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Normal"))
                Case "Rotary type"
                    ' Rotary restores the two one-sided modes only when they are absent, so the
                    ' list never grows past four.
                    If cbb_MT_NewRotaryMode.Items.Count = 2 Then
                        cbb_MT_NewRotaryMode.Items.Add("Only Negative")
                        cbb_MT_NewRotaryMode.Items.Add("Only Positive")
                    End If
                    cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Normal"))
            End Select
        End If
    End Sub


    Private Sub SetFeedbackEncoderDataBinder()
        TextBoxBinder(txt_FB_ABZresolution, AddressOf ChangeFeedbackNewResolution, AddressOf NewResolutionSimulator)

        ' Units and panels depend on the revision: above 5 they follow the motor type, and
        ' otherwise they are fixed to um and mm.
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                ControlText(lbl_FB_ABZresolutionUnit, "cnts/rev")
                ControlText(lbl_FB_ABZpolepitchUnit, "pair/rev")
                ControlVisible(pnl_FB_SinCosResolution, False)
                ControlVisible(pnl_FB_BissResolution, False)
                ControlVisible(pnl_FB_EnDatResolution, False)
            Else
                ControlText(lbl_FB_ABZresolutionUnit, "cnts/m")
                ControlText(lbl_FB_ABZpolepitchUnit, "mm")
                ControlVisible(pnl_FB_SinCosResolution, True)
                ControlVisible(pnl_FB_BissResolution, True)
                ControlVisible(pnl_FB_EnDatResolution, True)
            End If
        Else
            ControlText(lbl_FB_ABZresolutionUnit, "um")
            ControlText(lbl_FB_ABZpolepitchUnit, "mm")
        End If

        TextBoxBinder(txt_FB_ABZpolepitch, AddressOf ApplyABZPolepitch, AddressOf NewResolutionSimulator)
        TextBoxBinder(txt_FB_SinCosInterpolationFactor, AddressOf UpdateSinCosResolutionByFactor, False, False, 4, 65535US)
        TextBoxBinder(txt_FB_SinCosFundCycCnt, AddressOf UpdateSinCosResolutionByCycleCount, AddressOf LimitSinCosFundCycleCount)
        TextBoxBinder(txt_FB_SinCosResolution, AddressOf ApplySinCosResolution, AddressOf NewResolutionSimulator)
        TextBoxBinder(txt_FB_BissSTBitLen, AddressOf UpdateBissResolution, False, False, 8, 31)
        ' The empty action means this box only gets the 0 to 31 range check and triggers no
        ' recalculation.
        TextBoxBinder(txt_FB_BissMTBitLen, Sub()
                                           End Sub, False, False, 0, 31)
        TextBoxBinder(txt_FB_BissResolution, AddressOf ApplyBissResolution, AddressOf NewResolutionSimulator)
        TextBoxBinder(txt_FB_TamagawaSTurnBitLen, AddressOf UpdateTamagawaResolution, False, False, 8, 31)
        TextBoxBinder(txt_FB_TamagawaMTurnBitLen, Sub()
                                                  End Sub, False, False, 0, 31)
        ' The pattern needs 0x or 0X followed by one to eight hex digits, for example "0x1A2B".
        TextBoxBinder(txt_FB_TamagawaENID, AddressOf ApplyTamagawaEncoderId, "^0[xX]{1}[0-9a-fA-F]{1,8}\b")

        ' The single-turn EnDat length binds to one of three routines. Rotary motors use 8 to 31.
        ' Linear motors use 8 to 57 when the EncoderFeedback revision is above 6, and 8 to 31
        ' otherwise.
        If MotTyp = MotorType.Rotary Then
            TextBoxBinder(txt_FB_EnDatSTurnBitLen, AddressOf UpdateEnDatResolution, False, False, 8, 31)
        Else
            If Revisions.EncoderFeedback > 6 Then
                TextBoxBinder(txt_FB_EnDatSTurnBitLen, AddressOf RefreshEnDatResolution, False, False, 8, 57)
            Else
                TextBoxBinder(txt_FB_EnDatSTurnBitLen, AddressOf RecalculateEnDatResolution, False, False, 8, 31)
            End If
        End If

        TextBoxBinder(txt_FB_EnDatMTurnBitLen, Sub()
                                               End Sub, False, False, 0, 31)
        TextBoxBinder(txt_FB_EnDatResolution, AddressOf ApplyEnDatResolution, AddressOf NewResolutionSimulator)
        ' The resolver interpolation factor accepts any value from 1 up to the full UInt32 range.
        TextBoxBinder(txt_FB_ResolverInterpolationFactor, AddressOf UpdateResolverResolutionByFactor, False, False, 1, UInt32.MaxValue)
        TextBoxBinder(txt_FB_ResolverFundCycleCnt, AddressOf UpdateResolverResolutionByCycleCount, AddressOf LimitResolverFundCycleCount)
        TextBoxBinder(txt_FB_NikonSTBitLen, AddressOf UpdateNikonResolution, False, False, 8, 31)
        TextBoxBinder(txt_FB_NikonMTBitLen, Sub()
                                            End Sub, False, False, ComLib.ODList.NikonMTBitLen)
    End Sub


    Private Sub cbb_FB_NikonType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbb_FB_NikonType.SelectedIndexChanged
        Dim cbb As ComboBox = sender
        ' The list index selects a key by position, and entry 0 is skipped, so choosing it leaves
        ' all boxes unchanged.
        If SettingFeedback.NikonList.ContainsKey(SettingFeedback.NikonList.Keys(cbb.SelectedIndex)) AndAlso cbb.SelectedIndex <> 0 Then
            Dim mKey As UInt16 = SettingFeedback.NikonList.Keys(cbb.SelectedIndex)
            Dim Info() As UInt32 = SettingFeedback.NikonList.Item(mKey)
            ' Element 0 fills the single-turn length and element 1 the multi-turn length.
            ControlText(txt_FB_NikonSTBitLen, CStr(Info(0)))
            ControlText(txt_FB_NikonMTBitLen, CStr(Info(1)))
            If MotTyp = MotorType.Rotary Then
                ' For rotary motors the single-turn bits set the resolution and a signed modulo
                ' range. With 17 bits the resolution is 2^17 = 131072, the max is 2^16 - 1 = 65535
                ' and the min is -65536.
                SetFeedbackNewResolution(2 ^ Convert.ToInt64(txt_FB_NikonSTBitLen.Text))
                ControlText(txt_FB_NewModuloMax, 2 ^ (CDbl(txt_FB_NikonSTBitLen.Text) - 1) - 1)
                ControlText(txt_FB_NewModuloMin, -(2 ^ (CDbl(txt_FB_NikonSTBitLen.Text) - 1)))
                NewResolutionSimulator()
            End If
        End If
    End Sub

    Private Sub SetFeedbackNewResolution(ByVal str As String)
        ' The displayed resolution and the new-resolution box always receive the same text.
        ControlText(txt_FB_ShowNewResolution, str)
        ControlText(txt_FB_NewResolution, str)
    End Sub

    ''' <summary>
    ''' The A/B resolution entered becomes the new resolution, and the page is recomputed from it.
    ''' </summary>
    Private Sub ChangeFeedbackNewResolution()
        SetFeedbackNewResolution(txt_FB_ABZresolution.Text)
        NewResolutionSimulator()
    End Sub
End Class
