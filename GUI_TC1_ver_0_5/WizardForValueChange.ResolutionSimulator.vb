' Recomputes the wizard's new-value textboxes after an encoder resolution change. It first sets
' counts-to-unit and unit-to-counts ratios for position, velocity and acceleration from the
' device's POS_CNT_TO_UNIT object. On control-function revisions above 5, it rebuilds those ratios
' from the typed resolution and the device's motor type. Each FBarray entry's current text is then
' scaled, re-rounded and written to its new textbox. Linked limits are reapplied along the way:
' over-velocity bounds rated speed, rated speed bounds profile velocity, and quick-stop
' deceleration bounds profile acceleration and deceleration. Any value TextValueCheck rejects is
' marked yellow.
Partial Public Class WizardForValueChange
    Inherits Form

    ''' <summary>
    ''' Async Sub, so callers cannot await it; the textboxes are only rewritten after the device
    ''' reads below complete.
    ''' </summary>
    Private Async Sub NewResolutionSimulator()
        Dim stageMotorType As ModuleUnit.MotorType = ModuleUnit.MotorType.Linear

        Dim oriPulseRevolution As UInteger = 0
        Dim newPulseRevolution As UInteger = 0
        Dim linearLeadUnit As Double = 1.0#

        ' Init Original cnt to unit value 
        Dim posCntToUnit As Single = CSng(Await ModuleDataReader.GetValueAsync(ComLib.ODList.POS_CNT_TO_UNIT))
        ' The device value is scaled by one million: 2000 gives 0.002 unit per count here and 500
        ' counts per unit in newRatio. A zero value gives 0 here and infinity in newRatio, since
        ' Single division does not throw.
        Dim cntToUnit As Single = posCntToUnit / 1000000.0F
        Dim newRatio As Single = 1000000.0F / posCntToUnit

        ' P, V and A get the same ratio, so on revisions of 5 or below all three kinds of value
        ' scale identically.
        Me.New_cntToUnitP = cntToUnit
        Me.New_cntToUnitV = cntToUnit
        Me.New_cntToUnitA = cntToUnit

        Me.New_unitToCntP = newRatio
        Me.New_unitToCntV = newRatio
        Me.New_unitToCntA = newRatio

        ' Only control-function revisions above 5 replace the device-derived ratios with ones
        ' built from the typed resolution and motor type.
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            ' Get New Resolution
            oriPulseRevolution = CUInt(Me.txt_FB_NewResolution.Text)       ' 取得原來的Motor的總行數
            ' Both variables read the same textbox, so rotary and linear ratios both come from the
            ' newly entered count; CUInt throws on text that is not numeric.
            newPulseRevolution = CUInt(Me.txt_FB_NewResolution.Text)       ' 取得原來的Motor的總行數

            ' Get Motor Type
            stageMotorType = CType(Await ModuleDataReader.GetValueAsync(ComLib.ODList.MOTOR_TYPE), ModuleUnit.MotorType)

            ' Linear lead unit
            linearLeadUnit = 1000.0#

            ' With 10000 counts per turn, cntToUnitP is 0.036 degree per count and unitToCntP is
            ' about 27.78, while V and A use 1/10000 and 10000 (per revolution rather than per
            ' degree).
            If stageMotorType = ModuleUnit.MotorType.Rotary Then ' Rotary
                ' Set Control Parameter Compensationn Ratio
                Me.New_cntToUnitP = 360 / oriPulseRevolution                         ' 計數器與角度的換算關係
                Me.New_cntToUnitV = 1 / oriPulseRevolution            ' 計數器與角度的換算關係
                Me.New_cntToUnitA = 1 / oriPulseRevolution            ' 計數器與角度的換算關係

                Me.New_unitToCntP = oriPulseRevolution / 360
                Me.New_unitToCntV = oriPulseRevolution
                Me.New_unitToCntA = oriPulseRevolution

                newRatio = CSng(oriPulseRevolution)     ' 取得新的ledunit與傳統reference value的換算比例
            Else ' Linear
                ' Set Control Parameter Compensationn Ratio
                Me.New_cntToUnitP = linearLeadUnit / newPulseRevolution             ' 計數器與距離的換算關係
                Me.New_cntToUnitV = linearLeadUnit / newPulseRevolution             ' 計數器與距離的換算關係
                Me.New_cntToUnitA = linearLeadUnit / newPulseRevolution             ' 計數器與距離的換算關係

                Me.New_unitToCntP = newPulseRevolution / linearLeadUnit
                Me.New_unitToCntV = newPulseRevolution / linearLeadUnit
                Me.New_unitToCntA = newPulseRevolution / linearLeadUnit

                newRatio = CSng(newPulseRevolution / linearLeadUnit)
            End If
        End If

        Me.SetFeedbackDataChangedTextboxBinder()
        ' =============================================
        ' 重新計算畫面的輸入值
        ' =============================================
        Dim bIsTooLarge As Boolean = False
        For idx As Integer = 0 To FBarray.Length - 1

            Dim oriV As Double = 0.0#, newV As Double = 1.0#
            Dim cvrtStr As String = Me.FBarray(idx).cvrtStr
            ' 只有 Postion / Velocity / Acceleration / Deceleration, 存取單位不同,所以要轉換
            Select Case cvrtStr
                Case "P"
                    ' The factor is old counts per unit times new units per count, rounded to 6
                    ' places: old unitToCntP 100 and new cntToUnitP 0.05 give 5, so a current 2.5
                    ' becomes 12.5. Any other cvrtStr keeps factor 1 and is only re-rounded.
                    newV = Math.Round(Me.Ori_unitToCntP * Me.New_cntToUnitP, 6)
                Case "V"
                    newV = Math.Round(Me.Ori_unitToCntV * Me.New_cntToUnitV, 6)
                Case "A"
                    newV = Math.Round(Me.Ori_unitToCntA * Me.New_cntToUnitA, 6)
            End Select

            ' Resets the highlight so only entries that fail in this run stay yellow.
            Me.FBarray(idx).NewTxt.BackColor = SystemColors.Window
            ' 不顯示小數, 小數後面數字才有誤差
            Dim numDotFB As Integer = 3
            ' Update NewStvID Text After Rounding
            If Me.FBarray(idx).CurTxt.Text.IndexOf(".") > -1 Then
                Dim slpitput() As String = Me.FBarray(idx).CurTxt.Text.Split("."c)
                ' Keeps as many decimals as the current text shows: "12.50" gives 2, while text
                ' without a dot keeps the default 3.
                numDotFB = slpitput(1).Length
            End If

            ' Val yields 0 for text with no leading number, so such an entry converts to 0.
            Dim RoundingTxt As String = ModuleUnit.DecimalRounding(Val(Me.FBarray(idx).CurTxt.Text) * newV, numDotFB, Me.FBarray(idx).AcptZero)
            ' Check The Cvrt Of New Resolution Is Correct
            If TextValueCheck(oriV, Me.FBarray(idx).NewTxt, RoundingTxt) Then
                ' Rewrite NewStvID Text After Rounding
                ModuleCrossThreads.ControlText(Me.FBarray(idx).NewTxt, RoundingTxt)
            Else
                ' New Value is too Large, 超過了可設定的 Motor 設定,所以給一個最大的值
                Me.FBarray(idx).NewTxt.BackColor = Color.Yellow
                ' On rejection the box gets oriV as it stands after TextValueCheck, rounded to the
                ' same decimals. The flag then stops the postscript label from being cleared at
                ' the end.
                ModuleCrossThreads.ControlText(Me.FBarray(idx).NewTxt, ModuleUnit.DecimalRounding(Val(oriV), numDotFB, False))
                bIsTooLarge = True
            End If

            ' ++++ Overspeed Velocity ++++
            If Me.FBarray(idx).NewTxt Is Me.txt_FB_NewOverVelocityProtect Then
                ' AndAlso runs the comparison with 0 only on numeric text. A blank or zero
                ' over-velocity leaves rated speed capped only by Int32.MaxValue counts in new
                ' units.
                If IsNumeric(Me.txt_FB_NewOverVelocityProtect.Text) AndAlso
                    Me.txt_FB_NewOverVelocityProtect.Text <> 0 Then
                    ' The lower bound is one count in the new velocity unit; the upper bound is
                    ' the over-velocity value just written above.
                    Call TextBoxLimiter(Me.txt_FB_NewMotorRatedSpeed, False, True,
                                            1.0# * Me.New_cntToUnitV, Me.txt_FB_NewOverVelocityProtect.Text)
                Else
                    Call TextBoxLimiter(Me.txt_FB_NewMotorRatedSpeed, False, True,
                                            1.0# * Me.New_cntToUnitV, Int32.MaxValue * Me.New_cntToUnitV)
                End If

                ' Validate Regen The Textvalue of Cvrt new velocity  : txt_FB_NewMotorRatedSpeed
                oriV = 0.0#
                ' Rated speed is reconverted here with the velocity factor and 3 decimals, so it
                ' is checked against the limit just set whether or not its own FBarray entry was
                ' processed already.
                RoundingTxt = ModuleUnit.DecimalRounding(Val(Me.txt_FB_CurrentMotorRatedSpeed.Text) * (Me.Ori_unitToCntV * Me.New_cntToUnitV), 3, False)

                If TextValueCheck(oriV, Me.txt_FB_NewMotorRatedSpeed, RoundingTxt) Then
                    ' Rewrite new velocity Text After Rounding  : txt_FB_NewMotorRatedSpeed
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewMotorRatedSpeed, RoundingTxt)
                Else
                    Me.txt_FB_NewMotorRatedSpeed.BackColor = Color.Yellow
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewMotorRatedSpeed, ModuleUnit.DecimalRounding(Val(oriV), 3, False))
                    bIsTooLarge = True
                End If
            End If


            If Me.FBarray(idx).NewTxt Is Me.txt_FB_NewMotorRatedSpeed Then
                ' --------------------------------------------
                ' May Change relative Velocity CVRT
                ' --------------------------------------------
                Call TextBoxLimiter(Me.txt_FB_NewProfileVelocity, False, True, 1.0# * Me.New_cntToUnitV, Me.txt_FB_NewMotorRatedSpeed.Text)

                ' Validate Regen The Textvalue of Cvrt new velocity : txt_FB_NewProfileVelocity
                oriV = 0.0#
                RoundingTxt = ModuleUnit.DecimalRounding(Val(Me.txt_FB_CurrentProfileVelocity.Text) * (Me.Ori_unitToCntV * Me.New_cntToUnitV), 3, False)

                If TextValueCheck(oriV, Me.txt_FB_NewProfileVelocity, RoundingTxt) Then
                    ' Rewrite new velocity Text After Rounding  : txt_FB_NewProfileVelocity
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileVelocity, RoundingTxt)
                Else
                    Me.txt_FB_NewProfileVelocity.BackColor = Color.Yellow
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileVelocity, ModuleUnit.DecimalRounding(Val(oriV), 3, False))
                    bIsTooLarge = True
                End If

            End If

            ' Quick-stop deceleration is the upper bound for both profile acceleration and profile
            ' deceleration, each reconverted with the acceleration factor.
            If Me.FBarray(idx).NewTxt Is Me.txt_FB_NewQuickStopDec Then
                ' --------------------------------------------
                ' May Change relative Acceleration CVRT
                ' --------------------------------------------
                Call TextBoxLimiter(Me.txt_FB_NewProfileAcc, False, True, 1.0# * Me.New_cntToUnitA, Me.txt_FB_NewQuickStopDec.Text)
                ' Validate Regen The Textvalue of Cvrt new Acceleration : txt_FB_NewProfileAcc
                newV = 0.0#
                RoundingTxt = ModuleUnit.DecimalRounding(Val(Me.txt_FB_CurrentProfileAcc.Text) * (Me.Ori_unitToCntA * Me.New_cntToUnitA), 3, False)

                ' newV is reused as the value handed to TextValueCheck; its factor was already
                ' applied above and each pass resets it, so later entries are unaffected.
                If TextValueCheck(newV, Me.txt_FB_NewProfileAcc, RoundingTxt) Then
                    ' Rewrite new Acceleration Text After Rounding  : txt_FB_NewProfileAcc
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileAcc, RoundingTxt)
                Else
                    Me.txt_FB_NewProfileAcc.BackColor = Color.Yellow
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileAcc, ModuleUnit.DecimalRounding(Val(newV), 3, False))
                    bIsTooLarge = True
                End If

                ' --------------------------------------------
                ' May Change relative Deceleration CVRT
                ' --------------------------------------------
                Call TextBoxLimiter(Me.txt_FB_NewProfileDec, False, True, 1.0# * Me.New_cntToUnitA, Me.txt_FB_NewQuickStopDec.Text)
                ' Validate Regen The Textvalue of Cvrt new Deceleration : txt_FB_NewProfileDec
                newV = 0.0#
                RoundingTxt = ModuleUnit.DecimalRounding(Val(Me.txt_FB_CUrrentProfileDec.Text) * (Me.Ori_unitToCntA * Me.New_cntToUnitA), 3, False)

                If TextValueCheck(newV, Me.txt_FB_NewProfileDec, RoundingTxt) Then
                    ' Rewrite new Deceleration Text After Rounding  : txt_FB_NewProfileDec
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileDec, RoundingTxt)
                Else
                    Me.txt_FB_NewProfileDec.BackColor = Color.Yellow
                    ModuleCrossThreads.ControlText(Me.txt_FB_NewProfileDec, ModuleUnit.DecimalRounding(Val(newV), 3, False))
                    bIsTooLarge = True
                End If
            End If

        Next idx
        ' =============================================
        ' 檢查有沒有輸入超過 Motor 設定的值,所以被調整成預設值
        ' =============================================
        If bIsTooLarge Then

        Else
            ' The postscript label is cleared only when nothing was clamped; otherwise its current
            ' text is left in place.
            ModuleCrossThreads.ControlText(Me.lbl_FB_Postscript, "")
        End If
    End Sub


End Class
