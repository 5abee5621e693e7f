Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator
Imports System.Math
Imports System.Threading

Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the chosen encoder name to a feedback type. An unlisted name keeps the AB default, so
    ''' on a rotary motor it still unlocks the modulo fields.
    ''' </summary>
    Private Sub btn_FB_Next_Click(sender As Object, e As EventArgs) Handles btn_FB_Next.Click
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

        ' Locks the encoder choice while the rescale fields are editable. Back reverses this.
        ControlEnabled(gb_FB_top, False)
        ControlEnabled(pnl_FB_mid, True)
        ControlEnabled(pnl_FB_bottom, True)

        ' Modulo limits can only be edited on a rotary motor with an AB, SinCos or Resolver
        ' encoder. Every other case leaves them disabled.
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
    ''' Bounds below are device count ranges multiplied by New_cntToUnit*, so they are expressed in
    ''' the new units.
    ''' </summary>
    Private Sub SetFeedbackDataChangedTextboxBinder()
        'lin
        TextBoxBinder(txt_FB_NewResolution, Sub() FB_NewResolutionChanged(), Sub() SetFeedbackNewResolution(txt_FB_NewResolution.Text), False)
        TextBoxBinder(txt_FB_NewPolepitch, Sub() FB_NewPolepitchChanged(), Sub() SetFeedbackNewPolepitch(txt_FB_NewPolepitch.Text), False)
        TextBoxBinder(txt_FB_NewModuloMax, Sub()
                                           End Sub, Sub() SetFeedbackNewModuloMax(txt_FB_NewModuloMax.Text), False)
        TextBoxBinder(txt_FB_NewModuloMin, Sub()
                                           End Sub, Sub() SetFeedbackNewModuloMin(txt_FB_NewModuloMin.Text), False)

        'pls
        TextBoxBinder(txt_FB_NewOverPosFaultLimit, Sub()
                                                   End Sub, True, True, -2147483638 * New_cntToUnitP, 2147483637 * New_cntToUnitP, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewUnderPosFaultLimit, Sub()
                                                    End Sub, True, True, -2147483638 * New_cntToUnitP, 2147483637 * New_cntToUnitP, Nothing, "NaN", False)

        'vel
        TextBoxBinder(txt_FB_NewMotorRatedSpeed, Sub() FB_NewMotorRatedSpeedChanged(), Sub()
                                                                                       End Sub, True)
        ' A nonzero over-velocity protect caps the rated speed. Zero or non-numeric text means no
        ' cap, so the limit falls back to Int32.MaxValue counts.
        If IsNumeric(txt_FB_NewOverVelocityProtect.Text) AndAlso CDbl(txt_FB_NewOverVelocityProtect.Text) <> 0 Then
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, txt_FB_NewOverVelocityProtect.Text)
        Else
            TextBoxLimiter(txt_FB_NewMotorRatedSpeed, False, True, 1 * New_cntToUnitV, 2147483647 * New_cntToUnitV)
        End If
        TextBoxBinder(txt_FB_NewOverVelocityProtect, Sub() FB_NewOverVelocityProtectChanged(), False, True, 0, 2147483647 * New_cntToUnitV, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewQuickStopDec, Sub() FB_NewQuickStopDecChanged(), False, True, 1 * New_cntToUnitA, 2147483647 * New_cntToUnitA, Nothing, "NaN", False)

        ' Stuck velocity allows zero and goes up to the UInt32 maximum, unlike the other
        ' velocities.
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
                                                 End Sub, Sub() SetFeedbackNewProfileVelocity(txt_FB_NewProfileVelocity.Text), True)

        ' Profile acc/dec are capped by the quick-stop decel text as it stands at bind time.
        ' Rescale re-applies the cap after quick-stop changes.
        TextBoxBinder(txt_FB_NewProfileAcc, Sub()
                                            End Sub, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text, Nothing, "NaN", False)
        TextBoxBinder(txt_FB_NewProfileDec, Sub()
                                            End Sub, False, True, 1 * New_cntToUnitA, txt_FB_NewQuickStopDec.Text, Nothing, "NaN", False)
    End Sub
    ''' <summary>
    ''' Revisions with ControlFunction above 5 show counts per rev or per m. Older ones show um and
    ''' mm for every motor type.
    ''' </summary>
    Private Sub LoadFeedbackUnit()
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
    ''' Each new value is the current value rounded to 3 decimals and range-checked. Out-of-range
    ''' boxes turn yellow, and the loop keeps going so every bad entry gets marked.
    ''' </summary>
    Private Sub btn_FB_Rescale_Click(sender As Object, e As EventArgs) Handles btn_FB_Rescale.Click


        Dim flgRangeErr As Boolean = False

        For i As Integer = 0 To FBarray.Length - 1
            Dim mytmp As Double = 0.0
            Dim rounds As String = DecimalRounding(Val(FBarray(i).CurTxt.Text), 3, FBarray(i).AcptZero)
            If TextValueCheck(mytmp, FBarray(i).NewTxt, rounds) Then
                ControlText(FBarray(i).NewTxt, rounds)
            Else
                FBarray(i).NewTxt.BackColor = Color.Yellow
                ' On a failed check, the box shows mytmp, not the rounded value.
                ControlText(FBarray(i).NewTxt, DecimalRounding(mytmp, 3, False))
                flgRangeErr = True
            End If

            ' The rated speed limit depends on the over-velocity result, so rated speed is
            ' re-limited and re-checked right after it.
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

            ' Profile velocity is capped by the rated speed text, so this works only after rated
            ' speed holds its new value.
            If FBarray(i).NewTxt Is txt_FB_NewMotorRatedSpeed Then
                TextBoxLimiter(txt_FB_NewProfileVelocity, False, True, 1 * New_cntToUnitV, txt_FB_NewMotorRatedSpeed.Text)

                Dim mytmp1 As Double = 0.0
                ' Old units to counts, then counts to new units. Example: 100 with Ori_unitToCntV
                ' = 1000 and New_cntToUnitV = 0.0005 gives 100000 counts, which is 50.
                Dim rounds1 As String = DecimalRounding(Val(txt_FB_CurrentProfileVelocity.Text) * (Ori_unitToCntV * New_cntToUnitV), 3, False)
                If TextValueCheck(mytmp1, txt_FB_NewProfileVelocity, rounds1) Then
                    ControlText(txt_FB_NewProfileVelocity, rounds1)
                Else
                    txt_FB_NewProfileVelocity.BackColor = Color.Yellow
                    ControlText(txt_FB_NewProfileVelocity, DecimalRounding(Val(mytmp1), 3, False))
                    flgRangeErr = True
                End If
            End If

            ' Quick-stop decel bounds both profile acc and dec, so both are re-limited and
            ' rescaled once it is set.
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

        ' Any range error keeps the postscript label as it is.
        If flgRangeErr Then Exit Sub

        ControlText(lbl_FB_Postscript, "")

    End Sub

    Public Sub ShowPage(str As FormChangingList)
        Select Case str
            Case FormChangingList.MotorType
                tabControlSelectedIndexSet(tcDivider, 0)
                ' Sizing runs on a worker after 100 ms. CenterForm marshals itself back to the UI
                ' thread.
                Task.Factory.StartNew(Sub()
                                          Thread.Sleep(100)
                                          SetFormSize(Me, New Size(pnlMT.Bounds.Width, pnlMT.Bounds.Height + tlpTop.Bounds.Height))
                                          SetTabControlRegion(tcDivider, tpMotorType)
                                          CenterForm(Me)
                                      End Sub)
                ' When disconnected the page still shows, but nothing is read from the drive.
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

                                          ControlEnabled(gb_FB_top, True)
                                          ControlEnabled(pnl_FB_mid, False)
                                          ControlEnabled(pnl_FB_bottom, False)
                                      End Sub)
                If Not agent.IsConnected Then Exit Select
                ' Rescale converts the current values with the Ori_* factors, so they are captured
                ' when this page opens.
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
    End Sub
    ''' <summary>
    ''' Re-enters on the UI thread when called from a worker, with frm and parent passed through.
    ''' </summary>
    Private Sub CenterForm(ByVal frm As Form, Optional ByVal parent As Form = Nothing)
        If frm.InvokeRequired Then
            frm.Invoke(New Action(Of Form, Form)(AddressOf CenterForm), New Object() {frm, parent})
        Else
            Dim area As Rectangle

            If parent IsNot Nothing Then
                area = parent.RectangleToScreen(parent.ClientRectangle)
            Else
                ' With no parent, the form is centred on the working area of the screen holding
                ' its current location.
                area = Screen.FromPoint(frm.Location).WorkingArea
            End If
            ' Integer division. Example: area left 0, width 1920, form width 800 gives x = 560.
            Dim xCenter As Integer = area.Left + (area.Width - frm.Width) \ 2
            Dim yCenter As Integer = area.Top + (area.Height - frm.Height) \ 2
            frm.Location = New Point(xCenter, yCenter)
        End If
    End Sub
    ''' <summary>
    ''' Any of the listed write acknowledgements releases stepEvent. Other indices are ignored.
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
    ''' Errors on the same indices also set stepEvent, so a wait on it ends on success or failure
    ''' alike and cannot tell them apart.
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
