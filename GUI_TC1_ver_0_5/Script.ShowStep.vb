' Loads one stored script step back into the command editor. TabContent receives a command key
' (the command name plus its parameter count) and an offset into the parameter array of the script
' page selected in TabControl_ScriptNumber. It copies those parameters into the matching editor
' page's controls and sets their backgrounds to white. It then switches TabControl1 to that page,
' using pages 0 through 30 in the order of the cases. Distance, speed and acceleration values pass
' through ValueRegConvert with the shared Cnt2Unit_P, Cnt2Unit_V and Cnt2Unit_A factors, while
' gains, currents, timeouts and labels are shown as stored.
Imports TabControlEx
Imports ComLib
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Display Script to Interface"
    ''' <summary>
    ''' Str must equal a case key exactly, including the space and count, or nothing on the form
    ''' changes because there is no Case Else. Begin is the index of the step's first parameter, so
    ''' arrayParam must hold at least as many entries from Begin as the key's count; for example,
    ''' "Home 8" reads Begin through Begin + 7.
    ''' </summary>
    Private Sub TabContent(ByVal Str As String, ByVal Begin As Integer)
        ' TabPage_List is indexed in step with the script tabs, so the parameters come from
        ' whichever script tab the user currently has open.
        Dim ScriptTP As ScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        Select Case Str 'Display to relate Command Tab Content
            Case "SetPositionTrackingParam 4"
                TBox_PositionTrackWdw.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_PositionTrackTime.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_PositionFollowWdw.Text = ScriptTP.arrayParam(Begin + 2)
                TBox_PositionFollowTime.Text = ScriptTP.arrayParam(Begin + 3)
                ' Each box loaded here gets a white background, so it shows the plain color
                ' whatever color it had before this step was displayed.
                TBox_PositionTrackWdw.BackColor = Color.White
                TBox_PositionTrackTime.BackColor = Color.White
                TBox_PositionFollowWdw.BackColor = Color.White
                TBox_PositionFollowTime.BackColor = Color.White
                TabControl1.SelectedIndex = 0
            Case "SetVelocityTrackingParam 2"
                TBox_VelocityWdw.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_VelocityTrackTime.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_VelocityWdw.BackColor = Color.White
                TBox_VelocityTrackTime.BackColor = Color.White
                TabControl1.SelectedIndex = 1
            Case "SetPositionLoopGain 1"
                TBox_PosLoopKp.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_PosLoopKp.BackColor = Color.White
                TabControl1.SelectedIndex = 2
            Case "SetVelocityLoopGain 4"
                TBox_VelLoopVp.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_VelLoopVi.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_VelLoopFFVelGain.Text = ScriptTP.arrayParam(Begin + 2)
                TBox_VelLoopFFAccGain.Text = ScriptTP.arrayParam(Begin + 3)
                TBox_VelLoopVp.BackColor = Color.White
                TBox_VelLoopVi.BackColor = Color.White
                TBox_VelLoopFFVelGain.BackColor = Color.White
                TBox_VelLoopFFAccGain.BackColor = Color.White
                TabControl1.SelectedIndex = 3
            Case "SetCurrentLoopGain 2"
                TBox_CurrLoopCp.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_CurrLoopCi.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_CurrLoopCp.BackColor = Color.White
                TBox_CurrLoopCi.BackColor = Color.White
                TabControl1.SelectedIndex = 4
            Case "PositionMove 6"
                ' A mode flag of "0" selects absolute and "1" selects relative; any other value
                ' leaves both radio buttons as they were. The wait flag at Begin + 5 behaves the
                ' same way, changing the checkbox only for "0" or "1".
                If ScriptTP.arrayParam(Begin + 0) = "0" Then RadioBt_Absolute.Checked = True
                If ScriptTP.arrayParam(Begin + 0) = "1" Then RadioBt_Relative.Checked = True
                If ScriptTP.arrayParam(Begin + 5) = "0" Then
                    ChkBox_WaitForPosition.Checked = False
                ElseIf ScriptTP.arrayParam(Begin + 5) = "1" Then
                    ChkBox_WaitForPosition.Checked = True
                End If
                ' Acceleration and deceleration share the Cnt2Unit_A factor; position and velocity
                ' use their own factors.
                TBox_Position.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 1), Cnt2Unit_P)
                TBox_PModeVelocity.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 2), Cnt2Unit_V)
                TBox_PModeAcceleration.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 3), Cnt2Unit_A)
                TBox_PModeDeceleration.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 4), Cnt2Unit_A)
                TBox_Position.BackColor = Color.White
                TBox_PModeVelocity.BackColor = Color.White
                TBox_PModeAcceleration.BackColor = Color.White
                TBox_PModeDeceleration.BackColor = Color.White
                TabControl1.SelectedIndex = 5
            Case "VelocityMove 4"
                ' Unlike PositionMove, any wait flag other than "1" clears the checkbox.
                If ScriptTP.arrayParam(Begin + 3) = "1" Then
                    ChkBox_WaitForVelocity.Checked = True
                Else
                    ChkBox_WaitForVelocity.Checked = False
                End If
                TBox_VModeVelocity.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 0), Cnt2Unit_V)
                TBox_VModeAcceleration.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 1), Cnt2Unit_A)
                TBox_VModeDeceleration.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 2), Cnt2Unit_A)
                TBox_VModeVelocity.BackColor = Color.White
                TBox_VModeAcceleration.BackColor = Color.White
                TBox_VModeDeceleration.BackColor = Color.White
                TabControl1.SelectedIndex = 6
            Case "DirectVelocity 1"
                TBox_DirectVelocity.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 0), Cnt2Unit_V)
                TBox_DirectVelocity.BackColor = Color.White
                TabControl1.SelectedIndex = 7
            Case "CurrentMove 2"
                TBox_Current.Text = ScriptTP.arrayParam(Begin + 0).ToString
                ' The current is shown raw, while the ramp goes through its own converter with the
                ' constant 1000 instead of a Cnt2Unit factor.
                TBox_CurrentRamp.Text = ValueRegConvert_ForCurrentRamp(ScriptTP.arrayParam(Begin + 1), 1000)
                TBox_Current.BackColor = Color.White
                TBox_CurrentRamp.BackColor = Color.White
                TabControl1.SelectedIndex = 8
            Case "WaitMoveDone 3"
                ' The timeout box is disabled and unchecked when the second parameter is the
                ' string "1000001". Otherwise it is enabled and filled from the first parameter.
                If ScriptTP.arrayParam(Begin + 1) = "1000001" Then
                    TBox_WaitMoveDone.Enabled = False
                    ChkBox_WaitTimeOut.Checked = False
                Else
                    TBox_WaitMoveDone.Enabled = True
                    ChkBox_WaitTimeOut.Checked = True
                    TBox_WaitMoveDone.Text = ScriptTP.arrayParam(Begin + 0)
                    TBox_WaitMoveDone.BackColor = Color.White
                End If
                ' An empty third parameter means no abort label. A non-empty one is looked up with
                ' FindString, which returns -1 and so clears the selection when no item starts
                ' with that text.
                If ScriptTP.arrayParam(Begin + 2) <> "" Then
                    ChkBox_WaitMotionAbort.Checked = True
                    Combo_WMDLabel.SelectedIndex = Combo_WMDLabel.FindString(ScriptTP.arrayParam(Begin + 2))
                Else
                    ChkBox_WaitMotionAbort.Checked = False
                    Combo_WMDLabel.Enabled = False
                End If
                TabControl1.SelectedIndex = 9
            Case "WaitPosition 5"
                TBox_WaitPosPosition.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 1), Cnt2Unit_P)
                TBox_WaitPosPosition.BackColor = Color.White
                ' Here the same parameter, Begin + 2, is both tested against "1000001" and shown
                ' as the timeout.
                If ScriptTP.arrayParam(Begin + 2) = "1000001" Then
                    TBox_WaitPosTimeOut.Enabled = False
                    ChkBox_WaitPosTimeOut.Checked = False
                Else
                    TBox_WaitPosTimeOut.Enabled = True
                    ChkBox_WaitPosTimeOut.Checked = True
                    TBox_WaitPosTimeOut.Text = ScriptTP.arrayParam(Begin + 2)
                    TBox_WaitPosTimeOut.BackColor = Color.White
                End If
                ' "0" selects the first comparison entry; every other value, including empty,
                ' selects the second.
                If ScriptTP.arrayParam(Begin + 3) = "0" Then
                    ComboBox_WaitPosMoreLess.SelectedIndex = 0
                Else
                    ComboBox_WaitPosMoreLess.SelectedIndex = 1
                End If
                ' The label only picks the jump target; the timeout box stays as set above.
                If ScriptTP.arrayParam(Begin + 4) = "" Then
                    ' An index of -1 clears any jump label left selected from a previously shown
                    ' step.
                    Combo_WPJLab.SelectedIndex = -1
                Else
                    Combo_WPJLab.SelectedIndex = Combo_WPJLab.FindString(ScriptTP.arrayParam(Begin + 4))
                End If
                TabControl1.SelectedIndex = 10
            Case "WaitDelayTime 1"
                TBox_WaitTime.Text = ScriptTP.arrayParam(Begin + 0)
                TBox_WaitTime.BackColor = Color.White
                TabControl1.SelectedIndex = 11
            Case "SetPositionLimit 2"
                TBox_PosLimitMax.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 0), Cnt2Unit_P)
                TBox_PosLimitMin.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 1), Cnt2Unit_P)
                TBox_PosLimitMax.BackColor = Color.White
                TBox_PosLimitMin.BackColor = Color.White
                TabControl1.SelectedIndex = 12
            Case "SetVelocityLimit 1"
                TBox_VelocityLimit.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 0), Cnt2Unit_V)
                TBox_VelocityLimit.BackColor = Color.White
                TabControl1.SelectedIndex = 13
            Case "SetCurrentLimit 3"
                TBox_CurrPeakLimit.Text = ScriptTP.arrayParam(Begin + 0).ToString
                TBox_CurrI2TLimit.Text = ScriptTP.arrayParam(Begin + 1).ToString
                TBox_CurrCntLimit.Text = ScriptTP.arrayParam(Begin + 2).ToString
                TBox_CurrPeakLimit.BackColor = Color.White
                TBox_CurrI2TLimit.BackColor = Color.White
                TBox_CurrCntLimit.BackColor = Color.White
                TabControl1.SelectedIndex = 14
            Case "MotorOn 1"
                ' The numeric mode code is mapped to the combo entry by its display text. For
                ' example, "-3" finds "Direct Velocity". A code not listed leaves the previous
                ' selection in place.
                Select Case ScriptTP.arrayParam(Begin)
                    Case "-1" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Direct Voltage")
                    Case "-4" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Direct Position")
                    Case "-3" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Direct Velocity")
                    Case "1" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Profile Position")
                    Case "3" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Profile Velocity")
                    Case "4" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Profile Torque")
                    Case "-2" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Direct Torque")
                    Case "6" : ComboBox_MotorOn.SelectedIndex = ComboBox_MotorOn.FindString("Home")
                End Select
                TabControl1.SelectedIndex = 15
            Case "Home 8"
                ' The method number is matched as text, so the first item whose text starts with
                ' the stored value is selected, or none if no item matches.
                ComboBox_HomeMethod.SelectedIndex = ComboBox_HomeMethod.FindString(ScriptTP.arrayParam(Begin + 0))
                TBox_HomeFastVel.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 1), Cnt2Unit_V)
                TBox_HomeSlowVel.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 2), Cnt2Unit_V)
                TBox_HomeAccDec.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 3), Cnt2Unit_A)
                TBox_HomeOffset.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 4), Cnt2Unit_P)
                ' A value containing "FR" is a float register reference and is shown unchanged.
                ' Otherwise the string is converted implicitly to a number and scaled, so "0.5"
                ' shows as 50; a non-numeric value without "FR" would throw on the multiplication.
                If ScriptTP.arrayParam(Begin + 5).Contains("FR") Then
                    TBox_HomeCurrentLimit.Text = ScriptTP.arrayParam(Begin + 5)
                Else
                    TBox_HomeCurrentLimit.Text = ScriptTP.arrayParam(Begin + 5) * 100
                End If
                ' The delay uses the fixed factor 0.05 rather than one of the Cnt2Unit factors.
                TBox_HomeDelayTime.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 6), 0.05)
                TBox_HomeFastVel.BackColor = Color.White
                TBox_HomeSlowVel.BackColor = Color.White
                TBox_HomeAccDec.BackColor = Color.White
                TBox_HomeOffset.BackColor = Color.White
                TBox_HomeCurrentLimit.BackColor = Color.White
                TBox_HomeDelayTime.BackColor = Color.White
                ' Any wait flag other than "1" clears the checkbox.
                If ScriptTP.arrayParam(Begin + 7) = "1" Then
                    ChkBox_WaitHome.Checked = True
                Else
                    ChkBox_WaitHome.Checked = False
                End If
                TabControl1.SelectedIndex = 16
            Case "DirectPosition 1"
                TBox_DirPosition.Text = ValueRegConvert(ScriptTP.arrayParam(Begin + 0), Cnt2Unit_P)
                TBox_DirPosition.BackColor = Color.White
                TabControl1.SelectedIndex = 17
            ' MotorOff has no editable fields, so only the page changes.
            Case "MotorOff 1"
                TabControl1.SelectedIndex = 18
            Case "DirectTorque 1"
                TBox_DirTorqIq.Text = ScriptTP.arrayParam(Begin + 0).ToString
                TBox_DirTorqIq.BackColor = Color.White
                TabControl1.SelectedIndex = 19
            Case "DirectVoltage 2"
                TBox_DirVoltVq.Text = ScriptTP.arrayParam(Begin + 0).ToString
                TBox_DirVoltVd.Text = ScriptTP.arrayParam(Begin + 1).ToString
                TBox_DirVoltVq.BackColor = Color.White
                TBox_DirVoltVd.BackColor = Color.White
                TabControl1.SelectedIndex = 20
            Case "Unconditional_Jump 4"
                ' Only the fourth parameter, the target label, is displayed. The first three are
                ' not used by this page.
                Combo_UncJLabel.Text = ScriptTP.arrayParam(Begin + 3)
                TabControl1.SelectedIndex = 21
            Case "ForLoop_Jump 5"
                ' The loop count comes from Begin + 1 and the jump label from Begin + 4; the other
                ' parameters are not shown.
                TBox_ForLoopCntN.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_ForLoopCntN.BackColor = Color.White
                Combo_ForJLabel.Text = ScriptTP.arrayParam(Begin + 4)
                TabControl1.SelectedIndex = 22
            Case "Conditional_Jump_Int 6"
                ' Layout: [1] register number, [2] kind of the compare value (0 means a literal,
                ' anything else an integer register), [3] value or register number, [4] operator
                ' index used as is, [5] label. The comparison with 0 converts the string
                ' implicitly, so a non-numeric kind would throw.
                Combo_CondJumpReg.Text = "IR" + ScriptTP.arrayParam(Begin + 1)
                If ScriptTP.arrayParam(Begin + 2) = 0 Then
                    TBox_CondJumpVal.Text = ScriptTP.arrayParam(Begin + 3)
                Else
                    TBox_CondJumpVal.Text = "IR" + ScriptTP.arrayParam(Begin + 3)
                End If
                Combo_CondJumpOpera.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 4))
                Combo_CondJumpLabel.Text = ScriptTP.arrayParam(Begin + 5)
                Combo_CondJumpReg.BackColor = Color.White
                TBox_CondJumpVal.BackColor = Color.White
                TabControl1.SelectedIndex = 23
            Case "IfRegisterSet 7"
                'Display IF Register
                Dim ifValue As Integer = Val(ScriptTP.arrayParam(Begin + 0))
                ' Register numbers above SCRIPTNUM are float registers shown relative to
                ' SCRIPTNUM. For example, SCRIPTNUM + 3 displays as "FR3", while SCRIPTNUM itself
                ' still displays as an integer register.
                If ifValue > SCRIPTNUM Then
                    TBox_CondRegSetIf.Text = "FR" + (ifValue - SCRIPTNUM).ToString
                Else
                    TBox_CondRegSetIf.Text = "IR" + ScriptTP.arrayParam(Begin + 0)
                End If
                'Display Prefix IF (FR/IR/Value)
                Select Case ScriptTP.arrayParam(Begin + 1)
                    ' Kind code 0 shows a literal, 1 an integer register, 2 a float register. Any
                    ' other code leaves the box with its previous text.
                    Case "0" : TBox_CondRegSetIfVal.Text = ScriptTP.arrayParam(Begin + 2)
                    Case "1" : TBox_CondRegSetIfVal.Text = "IR" + ScriptTP.arrayParam(Begin + 2)
                    Case "2" : TBox_CondRegSetIfVal.Text = "FR" + ScriptTP.arrayParam(Begin + 2)
                End Select
                'Display operator
                Combo_CondRegSetOpera.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 3))
                'Display Trigger output REG
                Dim OUTValue As Integer = Val(ScriptTP.arrayParam(Begin + 6))
                ' The output register at Begin + 6 uses the same SCRIPTNUM split as the condition
                ' register. Its value kind and value sit at Begin + 4 and Begin + 5.
                If OUTValue > SCRIPTNUM Then
                    TBox_CondRegSetReg.Text = "FR" + (OUTValue - SCRIPTNUM).ToString
                Else
                    TBox_CondRegSetReg.Text = "IR" + ScriptTP.arrayParam(Begin + 6)
                End If
                'Display Prefix OUT (FR/IR/Value)
                Select Case ScriptTP.arrayParam(Begin + 4)
                    Case "0" : TBox_CondRegSetVal.Text = ScriptTP.arrayParam(Begin + 5)
                    Case "1" : TBox_CondRegSetVal.Text = "IR" + ScriptTP.arrayParam(Begin + 5)
                    Case "2" : TBox_CondRegSetVal.Text = "FR" + ScriptTP.arrayParam(Begin + 5)
                End Select
                TBox_CondRegSetIf.BackColor = Color.White
                TBox_CondRegSetIfVal.BackColor = Color.White
                TBox_CondRegSetReg.BackColor = Color.White
                TBox_CondRegSetVal.BackColor = Color.White
                TabControl1.SelectedIndex = 24
            Case "Label 2"
                ' The label text is the second parameter; the first is not shown on this page.
                TBox_Label.Text = ScriptTP.arrayParam(Begin + 1)
                TBox_Label.BackColor = Color.White
                TabControl1.SelectedIndex = 25
            Case "IntMath 6"
                ' Layout: [0] kind of operand 1 (0 means a literal), [1] operand 1, [2] kind of
                ' operand 2, [3] operand 2, [4] operator code, [5] result register, always shown
                ' as an integer register.
                Combo_IMathResult.Text = "IR" + ScriptTP.arrayParam(Begin + 5)
                If ScriptTP.arrayParam(Begin + 0) = "0" Then
                    Combo_IMathOpd1.Text = ScriptTP.arrayParam(Begin + 1)
                Else
                    Combo_IMathOpd1.Text = "IR" + ScriptTP.arrayParam(Begin + 1)
                End If
                If ScriptTP.arrayParam(Begin + 2) = "0" Then
                    Combo_IMathOpd2.Text = ScriptTP.arrayParam(Begin + 3)
                Else
                    Combo_IMathOpd2.Text = "IR" + ScriptTP.arrayParam(Begin + 3)
                End If
                ' The stored operator code is one-based. The subtraction converts the string to a
                ' number first, so code "3" selects index 2, and a code of "0" would give -1 and
                ' clear the operator.
                Combo_IMathOperator.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 4) - 1)
                Combo_IMathResult.BackColor = Color.White
                Combo_IMathOpd1.BackColor = Color.White
                Combo_IMathOpd2.BackColor = Color.White
                TabControl1.SelectedIndex = 26
            Case "FloatMath 6"
                ' Same layout as IntMath, with every register shown with the FR prefix.
                Combo_FMathResult.Text = "FR" + ScriptTP.arrayParam(Begin + 5)
                If ScriptTP.arrayParam(Begin + 0) = "0" Then
                    Combo_FMathOpd1.Text = ScriptTP.arrayParam(Begin + 1)
                Else
                    Combo_FMathOpd1.Text = "FR" + ScriptTP.arrayParam(Begin + 1)
                End If
                If ScriptTP.arrayParam(Begin + 2) = "0" Then
                    Combo_FMathOpd2.Text = ScriptTP.arrayParam(Begin + 3)
                Else
                    Combo_FMathOpd2.Text = "FR" + ScriptTP.arrayParam(Begin + 3)
                End If
                ' The operator code is one-based here as well, so code "1" selects the first
                ' operator.
                Combo_FMathOperator.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 4) - 1)
                Combo_FMathResult.BackColor = Color.White
                Combo_FMathOpd1.BackColor = Color.White
                Combo_FMathOpd2.BackColor = Color.White
                TabControl1.SelectedIndex = 27
            Case "Conditional_Jump_Float 6"
                Combo_CondJpFloatReg.Text = "FR" + ScriptTP.arrayParam(Begin + 1)
                ' Same layout as the integer conditional jump. The operator index at Begin + 4 is
                ' used without the one-based shift that the math pages apply.
                If ScriptTP.arrayParam(Begin + 2) = 0 Then
                    TBox_CondJpFloatVal.Text = ScriptTP.arrayParam(Begin + 3)
                Else
                    TBox_CondJpFloatVal.Text = "FR" + ScriptTP.arrayParam(Begin + 3)
                End If
                Combo_CondJpFloatOpera.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 4))
                Combo_CondJpFloatLabel.Text = ScriptTP.arrayParam(Begin + 5)
                Combo_CondJpFloatReg.BackColor = Color.White
                TBox_CondJpFloatVal.BackColor = Color.White
                TabControl1.SelectedIndex = 28
            Case "GetSetRegister 3"
                ' Begin + 2 is the direction: "0" fills the Get fields and "1" the Set fields. Any
                ' other value selects neither radio button and loads no text, though all four
                ' boxes are still set to white.
                If ScriptTP.arrayParam(Begin + 2) = "0" Then
                    RadioBt_GSRegGet.Checked = True
                    ' The register ID at Begin + 0 is formatted by Hex and prefixed with "0x".
                    TBox_GSRegGetID.Text = "0x" + Hex(ScriptTP.arrayParam(Begin + 0))
                    ' Register numbers above 32 are float registers with 32 removed, so "35" shows
                    ' as "FR3" and "32" shows as "IR32".
                    If Val(ScriptTP.arrayParam(Begin + 1)) > 32 Then
                        TBox_GSRegGetToReg.Text = "FR" + (Val(ScriptTP.arrayParam(Begin + 1)) - 32).ToString
                    Else
                        TBox_GSRegGetToReg.Text = "IR" + ScriptTP.arrayParam(Begin + 1)
                    End If
                ElseIf ScriptTP.arrayParam(Begin + 2) = "1" Then
                    RadioBt_GSRegSet.Checked = True
                    TBox_GSRegSetID.Text = "0x" + Hex(ScriptTP.arrayParam(Begin + 0))
                    ' The Set direction uses the same above-32 split, writing into the value box
                    ' instead.
                    If Val(ScriptTP.arrayParam(Begin + 1)) > 32 Then
                        TBox_GSRegSetToVal.Text = "FR" + (Val(ScriptTP.arrayParam(Begin + 1)) - 32).ToString
                    Else
                        TBox_GSRegSetToVal.Text = "IR" + ScriptTP.arrayParam(Begin + 1)
                    End If
                End If
                TBox_GSRegGetID.BackColor = Color.White
                TBox_GSRegGetToReg.BackColor = Color.White
                TBox_GSRegSetID.BackColor = Color.White
                TBox_GSRegSetToVal.BackColor = Color.White
                TabControl1.SelectedIndex = 29
            Case "DIn_Jump 4"
                ' The input number and the high/low level are used directly as combo indices after
                ' Val, so an empty parameter selects the first entry. The label comes from Begin +
                ' 3, and Begin + 0 is not shown.
                Cbo_IOJ_DINP.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 1))
                Cbo_IOJ_HL.SelectedIndex = Val(ScriptTP.arrayParam(Begin + 2))
                Cbo_IOJ_Label.Text = ScriptTP.arrayParam(Begin + 3)
                TabControl1.SelectedIndex = 30
        End Select
    End Sub
#End Region

End Class
