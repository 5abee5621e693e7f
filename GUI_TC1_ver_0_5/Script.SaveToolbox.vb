' Commits the values typed into the toolbox editor panel back into the one script line selected in
' the active script tab, then refreshes that line's displayed text and records the change for
' undo. TBOX_Save snapshots the line's function string, jump target and eight parameter slots from
' the page's flat arrayParam array. It overwrites those slots from the controls of the editor tab
' whose index matches the function, and sets the saved controls back to a white background.
' Text_GenLineTxt then rebuilds the line text from the updated arrays. Only when that text differs
' from what was shown is the list item updated, an Operate_t record with before and after values
' pushed onto Operate_Stack, the redo history in Forward_Stack cleared and the shared askSaveFile
' and run-state flags and toolbar buttons updated.
Imports ComLib.Arrays
Imports ComLib.Collections
Imports Framework.Controls
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Resources
Imports ComLib.Enums.GeneralEnum

Partial Public Class Script
    Inherits System.Windows.Forms.Form

    '==================================================
    'ToolBox Modify function
    '==================================================
    Private Sub TBOX_Save()
        ' With no script tab selected, SelectedIndex is -1; returning here keeps -1 from being
        ' used as the TabPage_List index below.
        If TabControl_ScriptNumber.SelectedIndex < 0 Then Exit Sub
        ' TempStep holds a snapshot of the line as it was before this save; its Param and JumpTO
        ' fields become the Back_ values of the undo record pushed at the end.
        Dim TempStep As Step_t = Nothing
        Dim temp_int As Integer
        Dim OriginalText As String
        Dim NewText As String
        Dim lineitem As New ListViewItem
        Dim temp_str() As String

        ' PageEntity is the page of the active script tab; arrayFunc holds one function string per
        ' line, arrayParam eight parameter strings per line and TruePage one jump target per line,
        ' all indexed by the line number.
        Dim PageEntity As ScriptTabPage = TabPage_List.Item(TabControl_ScriptNumber.SelectedIndex)
        ' NumberGroup is the index of the editor tab currently shown. Each branch below requires
        ' both the line's function string and this index to match, so values are only taken from
        ' the panel belonging to the selected function; on any mismatch no slot is written and
        ' only the later text comparison decides whether anything is recorded.
        Dim NumberGroup As Integer = TabControl1.SelectedIndex

        'Check if there is one and only one selected line
        If PageEntity.FunctionText.SelectedItems.Count <> 1 Then Exit Sub 'If no or MORE THAN ONE line is selected, return
        ' temp_int is the zero-based line index; it selects the line in every per-line array and,
        ' times eight, the first of its parameter slots, e.g. the third line (index 2) owns
        ' arrayParam(16) through arrayParam(23).
        temp_int = PageEntity.FunctionText.SelectedIndices(0)
        'Cache the selected line to the memory
        If PageEntity.FunctionText.Items(temp_int).StateImageIndex = 1 Then lineitem.StateImageIndex = 1

        ' The function, jump target and all eight slots are copied before any branch writes to
        ' them, so the undo record can carry the exact previous state.
        TempStep.Func = PageEntity.arrayFunc(temp_int)
        TempStep.JumpTO = PageEntity.TruePage(temp_int).JumpTO
        TempStep.Param1 = PageEntity.arrayParam(0 + temp_int * 8)
        TempStep.Param2 = PageEntity.arrayParam(1 + temp_int * 8)
        TempStep.Param3 = PageEntity.arrayParam(2 + temp_int * 8)
        TempStep.Param4 = PageEntity.arrayParam(3 + temp_int * 8)
        TempStep.Param5 = PageEntity.arrayParam(4 + temp_int * 8)
        TempStep.Param6 = PageEntity.arrayParam(5 + temp_int * 8)
        TempStep.Param7 = PageEntity.arrayParam(6 + temp_int * 8)
        TempStep.Param8 = PageEntity.arrayParam(7 + temp_int * 8)

        temp_str = Split(PageEntity.arrayFunc(temp_int), " ") 'use to get the Function Numbers
        ' The second column of the list item holds the line's displayed text; it is kept to
        ' compare with the text regenerated after the slots are written.
        OriginalText = PageEntity.FunctionText.SelectedItems(0).SubItems(1).Text 'use to cache the original Params
        NewText = temp_int + 1 & " " & temp_str(0) 'use to cache the modified Params
        Dim Operate_struct As Operator_t

        '*************************************************************************************************
        If PageEntity.arrayFunc(temp_int) = "SetPositionTrackingParam 4" And NumberGroup = 0 Then
            'Save all the parameters from the dialogBox to the Memory
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_PositionTrackWdw.Text
            ' The tracking windows and times go into slots 0 to 3 exactly as typed, with no unit
            ' conversion, unlike the move functions further down.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_PositionTrackTime.Text
            PageEntity.arrayParam(temp_int * 8 + 2) = TBox_PositionFollowWdw.Text
            PageEntity.arrayParam(temp_int * 8 + 3) = TBox_PositionFollowTime.Text
            ' Each branch sets the fields it has just stored back to a white background, whether
            ' or not the regenerated text later turns out to be unchanged.
            TBox_PositionTrackWdw.BackColor = Color.White
            TBox_PositionTrackTime.BackColor = Color.White
            TBox_PositionFollowWdw.BackColor = Color.White
            TBox_PositionFollowTime.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetVelocityTrackingParam 2" And NumberGroup = 1 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_VelocityWdw.Text
            ' Velocity tracking uses only slots 0 and 1; the other six slots of the line keep
            ' their previous contents.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_VelocityTrackTime.Text
            TBox_VelocityWdw.BackColor = Color.White
            TBox_VelocityTrackTime.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetPositionLoopGain 1" And NumberGroup = 2 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_PosLoopKp.Text
            TBox_PosLoopKp.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetVelocityLoopGain 4" And NumberGroup = 3 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_VelLoopVp.Text
            ' The four velocity loop gains are stored as typed in slots 0 to 3.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_VelLoopVi.Text
            PageEntity.arrayParam(temp_int * 8 + 2) = TBox_VelLoopFFVelGain.Text
            PageEntity.arrayParam(temp_int * 8 + 3) = TBox_VelLoopFFAccGain.Text
            TBox_VelLoopVp.BackColor = Color.White
            TBox_VelLoopVi.BackColor = Color.White
            TBox_VelLoopFFVelGain.BackColor = Color.White
            TBox_VelLoopFFAccGain.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetCurrentLoopGain 2" And NumberGroup = 4 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_CurrLoopCp.Text
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_CurrLoopCi.Text
            TBox_CurrLoopCp.BackColor = Color.White
            TBox_CurrLoopCi.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "PositionMove 6" And NumberGroup = 5 Then
            '*************************************************************************************************
            If RadioBt_Relative.Checked Then
                ' PositionMove layout: slot 0 is the relative flag ("1" when Relative is checked,
                ' else "0"), slots 1 to 4 are target position, velocity, acceleration and
                ' deceleration, and slot 5 is the wait-for-position flag; slots 6 and 7 are left
                ' untouched.
                PageEntity.arrayParam(temp_int * 8 + 0) = "1"
            Else
                PageEntity.arrayParam(temp_int * 8 + 0) = "0"
            End If
            If ChkBox_WaitForPosition.Checked Then
                PageEntity.arrayParam(temp_int * 8 + 5) = "1"
            Else
                PageEntity.arrayParam(temp_int * 8 + 5) = "0"
            End If
            ' ValueRegConvert receives the typed text and the matching unit factor (Unit2Cnt_P for
            ' position, Unit2Cnt_V for velocity, Unit2Cnt_A for both acceleration and
            ' deceleration); its result, not the raw text, is what the slot stores.
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert(TBox_Position.Text, Unit2Cnt_P)
            PageEntity.arrayParam(temp_int * 8 + 2) = ValueRegConvert(TBox_PModeVelocity.Text, Unit2Cnt_V)
            PageEntity.arrayParam(temp_int * 8 + 3) = ValueRegConvert(TBox_PModeAcceleration.Text, Unit2Cnt_A)
            PageEntity.arrayParam(temp_int * 8 + 4) = ValueRegConvert(TBox_PModeDeceleration.Text, Unit2Cnt_A)
            TBox_Position.BackColor = Color.White
            TBox_PModeVelocity.BackColor = Color.White
            TBox_PModeAcceleration.BackColor = Color.White
            TBox_PModeDeceleration.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "VelocityMove 4" And NumberGroup = 6 Then
            '*************************************************************************************************
            If ChkBox_WaitForVelocity.Checked Then
                ' VelocityMove puts its wait flag in slot 3, after the three converted values in
                ' slots 0 to 2, whereas PositionMove keeps it in slot 5.
                PageEntity.arrayParam(temp_int * 8 + 3) = "1"
            Else
                PageEntity.arrayParam(temp_int * 8 + 3) = "0"
            End If
            PageEntity.arrayParam(temp_int * 8 + 0) = ValueRegConvert(TBox_VModeVelocity.Text, Unit2Cnt_V)
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert(TBox_VModeAcceleration.Text, Unit2Cnt_A)
            PageEntity.arrayParam(temp_int * 8 + 2) = ValueRegConvert(TBox_VModeDeceleration.Text, Unit2Cnt_A)
            TBox_VModeVelocity.BackColor = Color.White
            TBox_VModeAcceleration.BackColor = Color.White
            TBox_VModeDeceleration.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "DirectVelocity 1" And NumberGroup = 7 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = ValueRegConvert(TBox_DirectVelocity.Text, Unit2Cnt_V)
            TBox_DirectVelocity.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "CurrentMove 2" And NumberGroup = 8 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_Current.Text
            ' The current is stored as typed, while the ramp goes through
            ' ValueRegConvert_ForCurrentRamp with a fixed factor of 0.001 rather than one of the
            ' Unit2Cnt factors.
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert_ForCurrentRamp(TBox_CurrentRamp.Text, 0.001)
            TBox_Current.BackColor = Color.White
            TBox_CurrentRamp.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "WaitMoveDone 3" And NumberGroup = 9 Then
            '*************************************************************************************************
            If TBox_WaitMoveDone.Enabled Then _
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_WaitMoveDone.Text Else _
            PageEntity.arrayParam(temp_int * 8 + 1) = (1000001).ToString
            ' Slot 1 now holds either the typed timeout or, when the timeout box is disabled, the
            ' fixed string "1000001"; slot 0 is never written by this branch.
            TBox_WaitMoveDone.BackColor = Color.White
            ' The jump label is only rewritten when the line already has a jump target: a
            ' non-empty JumpTO takes the combo text both in slot 2 and in TruePage, while an empty
            ' one stays empty and slot 2 is blanked.
            If PageEntity.TruePage(temp_int).JumpTO <> "" Then
                PageEntity.arrayParam(temp_int * 8 + 2) = Combo_WMDLabel.Text
                PageEntity.TruePage(temp_int).JumpTO = Combo_WMDLabel.Text
            Else
                PageEntity.arrayParam(temp_int * 8 + 2) = ""
            End If
            Combo_WMDLabel.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "WaitPosition 5" And NumberGroup = 10 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert(TBox_WaitPosPosition.Text, Unit2Cnt_P)
            TBox_WaitPosPosition.BackColor = Color.White
            ' As with WaitMoveDone, a disabled timeout box stores "1000001", here in slot 2; slot
            ' 3 is "0" for the first comparison choice and "1" for any other selection.
            If TBox_WaitPosTimeOut.Enabled Then _
            PageEntity.arrayParam(temp_int * 8 + 2) = TBox_WaitPosTimeOut.Text Else _
            PageEntity.arrayParam(temp_int * 8 + 2) = (1000001).ToString
            TBox_WaitPosTimeOut.BackColor = Color.White
            If ComboBox_WaitPosMoreLess.SelectedIndex = 0 Then _
            PageEntity.arrayParam(temp_int * 8 + 3) = "0" Else _
            PageEntity.arrayParam(temp_int * 8 + 3) = "1"
            ' Unlike WaitMoveDone, the empty-target case here also writes an empty JumpTO
            ' explicitly, so slot 4 and TruePage always agree after the save.
            If PageEntity.TruePage(temp_int).JumpTO <> "" Then
                PageEntity.arrayParam(temp_int * 8 + 4) = Combo_WPJLab.Text
                PageEntity.TruePage(temp_int).JumpTO = Combo_WPJLab.Text
            Else
                PageEntity.arrayParam(temp_int * 8 + 4) = ""
                PageEntity.TruePage(temp_int).JumpTO = ""
            End If
        ElseIf PageEntity.arrayFunc(temp_int) = "WaitDelayTime 1" And NumberGroup = 11 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_WaitTime.Text
            TBox_WaitTime.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetPositionLimit 2" And NumberGroup = 12 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = ValueRegConvert(TBox_PosLimitMax.Text, Unit2Cnt_P)
            ' Both limits are converted with the position factor, maximum into slot 0 and minimum
            ' into slot 1.
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert(TBox_PosLimitMin.Text, Unit2Cnt_P)
            TBox_PosLimitMax.BackColor = Color.White
            TBox_PosLimitMin.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetVelocityLimit 1" And NumberGroup = 13 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = ValueRegConvert(TBox_VelocityLimit.Text, Unit2Cnt_V)
            TBox_VelocityLimit.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "SetCurrentLimit 3" And NumberGroup = 14 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_CurrPeakLimit.Text
            ' The peak, I2T and count limits are stored as typed in slots 0 to 2.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_CurrI2TLimit.Text
            PageEntity.arrayParam(temp_int * 8 + 2) = TBox_CurrCntLimit.Text
            TBox_CurrPeakLimit.BackColor = Color.White
            TBox_CurrI2TLimit.BackColor = Color.White
            TBox_CurrCntLimit.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "MotorOn 1" And NumberGroup = 15 Then
            '*************************************************************************************************
            Select Case ComboBox_MotorOn.Items.Item(ComboBox_MotorOn.SelectedIndex)
                ' The selected display name is translated to the mode code stored in slot 0; a
                ' name not listed here leaves the slot as it was.
                Case "Direct Torque" : PageEntity.arrayParam(temp_int * 8 + 0) = "-2"
                Case "Direct Voltage" : PageEntity.arrayParam(temp_int * 8 + 0) = "-1"
                Case "Direct Position" : PageEntity.arrayParam(temp_int * 8 + 0) = "-4"
                Case "Direct Velocity" : PageEntity.arrayParam(temp_int * 8 + 0) = "-3"
                Case "Profile Position" : PageEntity.arrayParam(temp_int * 8 + 0) = "1"
                Case "Profile Velocity" : PageEntity.arrayParam(temp_int * 8 + 0) = "3"
                Case "Profile Torque" : PageEntity.arrayParam(temp_int * 8 + 0) = "4"
                Case "Home" : PageEntity.arrayParam(temp_int * 8 + 0) = "6"
            End Select
        ElseIf PageEntity.arrayFunc(temp_int) = "Home 8" And NumberGroup = 16 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = ComboBox_HomeMethod.SelectedItem.ToString
            ' Home fills all eight slots: method text in slot 0, fast and slow velocities with the
            ' velocity factor, the shared acceleration and deceleration with the acceleration
            ' factor and the offset with the position factor.
            PageEntity.arrayParam(temp_int * 8 + 1) = ValueRegConvert(TBox_HomeFastVel.Text, Unit2Cnt_V)
            PageEntity.arrayParam(temp_int * 8 + 2) = ValueRegConvert(TBox_HomeSlowVel.Text, Unit2Cnt_V)
            PageEntity.arrayParam(temp_int * 8 + 3) = ValueRegConvert(TBox_HomeAccDec.Text, Unit2Cnt_A)
            PageEntity.arrayParam(temp_int * 8 + 4) = ValueRegConvert(TBox_HomeOffset.Text, Unit2Cnt_P)
            ' A current limit containing "FR" is kept as typed; any other entry is parsed with
            ' CDbl and scaled by 0.01, so "150" is stored as 1.5. The delay time is converted with
            ' a factor of 20, and slot 7 holds the wait flag.
            If TBox_HomeCurrentLimit.Text.Contains("FR") Then
                PageEntity.arrayParam(temp_int * 8 + 5) = TBox_HomeCurrentLimit.Text
            Else
                PageEntity.arrayParam(temp_int * 8 + 5) = CDbl(TBox_HomeCurrentLimit.Text) * 0.01
            End If
            PageEntity.arrayParam(temp_int * 8 + 6) = ValueRegConvert(TBox_HomeDelayTime.Text, 20)
            If ChkBox_WaitHome.Checked Then
                PageEntity.arrayParam(temp_int * 8 + 7) = "1"
            Else
                PageEntity.arrayParam(temp_int * 8 + 7) = "0"
            End If
            TBox_HomeFastVel.BackColor = Color.White
            TBox_HomeSlowVel.BackColor = Color.White
            TBox_HomeAccDec.BackColor = Color.White
            TBox_HomeOffset.BackColor = Color.White
            TBox_HomeCurrentLimit.BackColor = Color.White
            TBox_HomeDelayTime.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "DirectPosition 1" And NumberGroup = 17 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = ValueRegConvert(TBox_DirPosition.Text, Unit2Cnt_P)
            ' Direct position is the only value of its function, converted with the position
            ' factor into slot 0.
            TBox_DirPosition.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "DirectTorque 1" And NumberGroup = 19 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_DirTorqIq.Text
            TBox_DirTorqIq.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "DirectVoltage 2" And NumberGroup = 20 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = TBox_DirVoltVq.Text
            ' Vq goes into slot 0 and Vd into slot 1, both as typed.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_DirVoltVd.Text
            TBox_DirVoltVq.BackColor = Color.White
            TBox_DirVoltVd.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "Unconditional_Jump 4" And NumberGroup = 21 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = "0" '"0"=Label
            ' The unconditional jump writes the fixed codes "0" into slots 0 to 2 and the label
            ' into slot 3, and mirrors the label into TruePage(temp_int).JumpTO, which the undo
            ' record later reads as Forth_JumpTo.
            PageEntity.arrayParam(temp_int * 8 + 1) = "0" '"0"= Min/Max = -256 ~ 256
            PageEntity.arrayParam(temp_int * 8 + 2) = "0" '"0"=Register, "1"=IR, "2"=FR
            PageEntity.arrayParam(temp_int * 8 + 3) = Combo_UncJLabel.Text
            PageEntity.TruePage(temp_int).JumpTO = Combo_UncJLabel.Text
        ElseIf PageEntity.arrayFunc(temp_int) = "ForLoop_Jump 5" And NumberGroup = 22 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = "0" '"0"=Label
            ' The loop count is stored as typed in slot 1 and the target label in slot 4, again
            ' mirrored into TruePage.
            PageEntity.arrayParam(temp_int * 8 + 1) = TBox_ForLoopCntN.Text  '"Integer"
            PageEntity.arrayParam(temp_int * 8 + 2) = "0" '"0"= Min/Max = -256 ~ 256
            PageEntity.arrayParam(temp_int * 8 + 3) = "0" '"0"=Register, "1"=IR, "2"=FR
            PageEntity.arrayParam(temp_int * 8 + 4) = Combo_ForJLabel.Text '"Label String"
            PageEntity.TruePage(temp_int).JumpTO = Combo_ForJLabel.Text
            TBox_ForLoopCntN.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "Conditional_Jump_Int 6" And NumberGroup = 23 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = "0" '"0" = Label
            ' Mid(..., 3) drops the first two characters of the register name so only its number
            ' is stored, e.g. "IR3" becomes "3".
            PageEntity.arrayParam(temp_int * 8 + 1) = Mid(Combo_CondJumpReg.Text, 3) '"1"= Register ID
            ' IROrNum and IRCorrespond both read the compare value: slot 2 takes the first result
            ' and slot 3 the second, while slot 4 stores the operator's list index as text.
            PageEntity.arrayParam(temp_int * 8 + 2) = IROrNum(TBox_CondJumpVal.Text) '"0"=Register, "1"=IR, "2"=FR
            PageEntity.arrayParam(temp_int * 8 + 3) = IRCorrespond(TBox_CondJumpVal.Text)
            PageEntity.arrayParam(temp_int * 8 + 4) = Combo_CondJumpOpera.SelectedIndex.ToString 'Param(5) Is the Opera(Bool,<,<=,=....)
            PageEntity.arrayParam(temp_int * 8 + 5) = Combo_CondJumpLabel.Text
            PageEntity.TruePage(temp_int).JumpTO = Combo_CondJumpLabel.Text
            Combo_CondJumpReg.BackColor = Color.White
            TBox_CondJumpVal.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "IfRegisterSet 7" And NumberGroup = 24 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = REGCorrespond(TBox_CondRegSetIf.Text)
            PageEntity.arrayParam(temp_int * 8 + 1) = TypeCorrespond(TBox_CondRegSetIfVal.Text)
            Select Case PageEntity.arrayParam(temp_int * 8 + 1)
                Case "0"
                    ' For code "0" the text is stored whole; for "1" and "2" Mid(..., 3) strips
                    ' the first two characters, e.g. "FR7" is stored as "7". Any other code leaves
                    ' the slot unchanged.
                    PageEntity.arrayParam(temp_int * 8 + 2) = TBox_CondRegSetIfVal.Text
                Case "1"
                    PageEntity.arrayParam(temp_int * 8 + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
                Case "2"
                    PageEntity.arrayParam(temp_int * 8 + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
            End Select
            ' The operator is stored as the combo's index, and slot 7 is always blanked for this
            ' function.
            PageEntity.arrayParam(temp_int * 8 + 3) = Combo_CondRegSetOpera.SelectedIndex
            PageEntity.arrayParam(temp_int * 8 + 4) = TypeCorrespond(TBox_CondRegSetVal.Text) '"0"=Register, "1"=IR, "2"=FR
            Select Case PageEntity.arrayParam(temp_int * 8 + 4)
                Case "0"
                    PageEntity.arrayParam(temp_int * 8 + 5) = TBox_CondRegSetVal.Text
                Case "1"
                    PageEntity.arrayParam(temp_int * 8 + 5) = Mid(TBox_CondRegSetVal.Text, 3)
                Case "2"
                    PageEntity.arrayParam(temp_int * 8 + 5) = Mid(TBox_CondRegSetVal.Text, 3)
            End Select
            PageEntity.arrayParam(temp_int * 8 + 6) = REGCorrespond(TBox_CondRegSetReg.Text)
            PageEntity.arrayParam(temp_int * 8 + 7) = ""
            TBox_CondRegSetIf.BackColor = Color.White
            TBox_CondRegSetIfVal.BackColor = Color.White
            TBox_CondRegSetReg.BackColor = Color.White
            TBox_CondRegSetVal.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "Label 2" And NumberGroup = 25 Then
            '*************************************************************************************************
            If Not (PageEntity.arrayParam(temp_int * 8 + 1) = TBox_Label.Text) Then 'If the Text not modified, means not changed
                ' A Label save only proceeds when the name actually changed; when it did not, or
                ' Check_LabelIndependent returns False, the method returns at once, with no slot
                ' changed and no undo record.
                If Not (Check_LabelIndependent()) Then _
                    Exit Sub 'if the label is existed, return
                'Change the Related label
                JLabel_ChangeTxt(PageEntity.arrayParam(temp_int * 8 + 1), TBox_Label.Text)
                ' Slot 1 is overwritten only after JLabel_ChangeTxt has been given the old name
                ' from it; swapping the two steps would hand it the new name twice.
                PageEntity.arrayParam(temp_int * 8 + 1) = TBox_Label.Text
            Else
                Exit Sub
            End If
        ElseIf PageEntity.arrayFunc(temp_int) = "IntMath 6" And NumberGroup = 26 Then
            '*************************************************************************************************
            If Combo_IMathOperator.SelectedIndex = 7 Then
                ' Operator index 7 zeroes both first-operand slots and index 8 zeroes both
                ' second-operand slots instead of reading the operand combos.
                PageEntity.arrayParam(temp_int * 8 + 0) = 0  '"0" = "Reg " + Param(1) 
                PageEntity.arrayParam(temp_int * 8 + 1) = 0  '1-"ID"
            Else
                ' For any other operator, IROrNum gives slot 0 and IRCorrespond gives slot 1 from
                ' the first operand; the second operand fills slots 2 and 3 the same way.
                PageEntity.arrayParam(temp_int * 8 + 0) = IROrNum(Combo_IMathOpd1.Text) '"0" = Param(1) 
                PageEntity.arrayParam(temp_int * 8 + 1) = IRCorrespond(Combo_IMathOpd1.Text) '1-X
            End If
            If Combo_IMathOperator.SelectedIndex = 8 Then
                PageEntity.arrayParam(temp_int * 8 + 2) = 0 '"0" = "Reg " + Param(3) 
                PageEntity.arrayParam(temp_int * 8 + 3) = 0    'ID
            Else
                PageEntity.arrayParam(temp_int * 8 + 2) = IROrNum(Combo_IMathOpd2.Text) ' 0 = Param(3)
                PageEntity.arrayParam(temp_int * 8 + 3) = IRCorrespond(Combo_IMathOpd2.Text) '1-X
            End If
            ' The stored code is the list index plus one, so index 0 is saved as "1" and index 7
            ' as "8".
            PageEntity.arrayParam(temp_int * 8 + 4) = (Combo_IMathOperator.SelectedIndex + 1).ToString '"1"=+, "2"=-, "3"=*, "4"=/,
            '"5"=mod, "6"=and, "7"=or, "8"=xor, "9"=rs, "10"=ls,
            '"11"=-, "12"=" "
            PageEntity.arrayParam(temp_int * 8 + 5) = IRCorrespond(Combo_IMathResult.Text) '"0"=IR, "1"=IR, "2"=FR
            Combo_IMathResult.BackColor = Color.White
            Combo_IMathOpd1.BackColor = Color.White
            Combo_IMathOpd2.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "FloatMath 6" And NumberGroup = 27 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = FROrNum(Combo_FMathOpd1.Text) '"0" = Param(1) 
            PageEntity.arrayParam(temp_int * 8 + 1) = FRCorrespond(Combo_FMathOpd1.Text) '1-X
            If Combo_FMathOperator.SelectedIndex = 4 Then
                PageEntity.arrayParam(temp_int * 8 + 2) = 0 '"0" = "Reg " + Param(3) 
                PageEntity.arrayParam(temp_int * 8 + 3) = 0    'ID
            Else
                PageEntity.arrayParam(temp_int * 8 + 2) = FROrNum(Combo_FMathOpd2.Text) ' 0 = Param(3)
                PageEntity.arrayParam(temp_int * 8 + 3) = FRCorrespond(Combo_FMathOpd2.Text) '1-X
            End If
            PageEntity.arrayParam(temp_int * 8 + 4) = (Combo_FMathOperator.SelectedIndex + 1).ToString '"1"=+, "2"=-, "3"=*, "4"=/,
            '"5"=(-), "6"=" "
            PageEntity.arrayParam(temp_int * 8 + 5) = FRCorrespond(Combo_FMathResult.Text) '"0"=IR, "1"=IR, "2"=FR
            Combo_FMathResult.BackColor = Color.White
            Combo_FMathOpd1.BackColor = Color.White
            Combo_FMathOpd2.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "Conditional_Jump_Float 6" And NumberGroup = 28 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = "0" '"0" = Label
            ' The float conditional jump uses the same slot layout as the integer one, with
            ' FROrNum and FRCorrespond in place of the IR helpers.
            PageEntity.arrayParam(temp_int * 8 + 1) = Mid(Combo_CondJpFloatReg.Text, 3) '"1"= Register ID
            PageEntity.arrayParam(temp_int * 8 + 2) = FROrNum(TBox_CondJpFloatVal.Text) '"0"=Register, "1"=IR, "2"=FR
            PageEntity.arrayParam(temp_int * 8 + 3) = FRCorrespond(TBox_CondJpFloatVal.Text)
            PageEntity.arrayParam(temp_int * 8 + 4) = Combo_CondJpFloatOpera.SelectedIndex.ToString 'Param(5) Is the Opera(Bool,<,<=,=....)
            PageEntity.arrayParam(temp_int * 8 + 5) = Combo_CondJpFloatLabel.Text
            PageEntity.TruePage(temp_int).JumpTO = Combo_CondJpFloatLabel.Text
            Combo_CondJpFloatReg.BackColor = Color.White
            TBox_CondJpFloatVal.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "GetSetRegister 3" And NumberGroup = 29 Then
            '*************************************************************************************************
            If RadioBt_GSRegGet.Checked Then
                ' A register ID containing "0x" is converted with H2D; otherwise Val(...).ToString
                ' is stored, so non-numeric text becomes "0".
                If TBox_GSRegGetID.Text.Contains("0x") _
                Then PageEntity.arrayParam(temp_int * 8 + 0) = H2D(TBox_GSRegGetID.Text) _
                Else PageEntity.arrayParam(temp_int * 8 + 0) = Val(TBox_GSRegGetID.Text).ToString '"0"= Min Value = 0
                ' An "IR" prefix stores the number after the two letters unchanged; any other
                ' prefix stores that number plus 32, e.g. "IR5" gives "5" and "FR5" gives "37".
                If Mid(TBox_GSRegGetToReg.Text, 1, 2) = "IR" Then
                    PageEntity.arrayParam(temp_int * 8 + 1) = Mid(TBox_GSRegGetToReg.Text, 3)
                Else
                    PageEntity.arrayParam(temp_int * 8 + 1) = (Val(Mid(TBox_GSRegGetToReg.Text, 3)) + 32).ToString
                End If
                ' Slot 2 records the direction, "0" for Get and "1" for Set. If neither radio
                ' button is checked no slot is written, yet all four fields are still reset to
                ' white.
                PageEntity.arrayParam(temp_int * 8 + 2) = "0" '"0"= Get/BoolSet, "1"=Set
            ElseIf RadioBt_GSRegSet.Checked Then
                If TBox_GSRegSetID.Text.Contains("0x") _
                Then PageEntity.arrayParam(temp_int * 8 + 0) = H2D(TBox_GSRegSetID.Text) _
                Else PageEntity.arrayParam(temp_int * 8 + 0) = Val(TBox_GSRegSetID.Text).ToString '"0"= Min Value = 0
                If Mid(TBox_GSRegSetToVal.Text, 1, 2) = "IR" Then
                    PageEntity.arrayParam(temp_int * 8 + 1) = Mid(TBox_GSRegSetToVal.Text, 3)
                Else
                    PageEntity.arrayParam(temp_int * 8 + 1) = (Val(Mid(TBox_GSRegSetToVal.Text, 3)) + 32).ToString
                End If
                PageEntity.arrayParam(temp_int * 8 + 2) = "1"
            End If
            TBox_GSRegGetID.BackColor = Color.White
            TBox_GSRegGetToReg.BackColor = Color.White
            TBox_GSRegSetID.BackColor = Color.White
            TBox_GSRegSetToVal.BackColor = Color.White
        ElseIf PageEntity.arrayFunc(temp_int) = "DIn_Jump 4" And NumberGroup = 30 Then
            '*************************************************************************************************
            PageEntity.arrayParam(temp_int * 8 + 0) = "0"
            ' The chosen input and level are stored as combo indexes, and the label text goes into
            ' slot 3 and TruePage like the other jumps.
            PageEntity.arrayParam(temp_int * 8 + 1) = Cbo_IOJ_DINP.SelectedIndex.ToString
            PageEntity.arrayParam(temp_int * 8 + 2) = Cbo_IOJ_HL.SelectedIndex.ToString
            PageEntity.arrayParam(temp_int * 8 + 3) = Cbo_IOJ_Label.Text
            PageEntity.TruePage(temp_int).JumpTO = Cbo_IOJ_Label.Text
        End If
        '=====================================================================================================================

        'Text_GenLineTxt() generates the Function source line according to its Function stype formats and constant value in ComboBox control
        NewText = Text_GenLineTxt(PageEntity.arrayFunc(temp_int), PageEntity, temp_int)

        'Below is to compare the original source and the new code, if both the same(line number is the primary one in 2 lines) , means no modification is needed for this code
        If OriginalText = NewText Then Exit Sub

        'update the New Text to the source code displayed, then registered the modified Script to the system
        PageEntity.FunctionText.SelectedItems.Item(0).SubItems(1).Text = NewText
        ' Only a line whose regenerated text differs from the shown text reaches this point; the
        ' page is then written back into TabPage_List at the same index so the list holds the
        ' edited page.
        TabPage_List.Item(TabControl_ScriptNumber.SelectedIndex) = PageEntity

        'Implement the Undo and Redo function for Toolbox Modifying command
        Operate_struct = Nothing '20130811
        ' The undo record names the script tab, the line (ColumnL) and a pop count of one; Back_
        ' fields take the snapshot from TempStep and Forth_ fields the slots as they are now,
        ' giving both the before and after state of all eight.
        Operate_struct.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
        Operate_struct.PopN = 1
        Operate_struct.ColumnL = temp_int
        Operate_struct.Func = PageEntity.arrayFunc(temp_int)
        Operate_struct.Operate = "Modify"
        Operate_struct.Back_Param1 = TempStep.Param1
        Operate_struct.Back_Param2 = TempStep.Param2
        Operate_struct.Back_Param3 = TempStep.Param3
        Operate_struct.Back_Param4 = TempStep.Param4
        Operate_struct.Back_Param5 = TempStep.Param5
        Operate_struct.Back_Param6 = TempStep.Param6
        Operate_struct.Back_Param7 = TempStep.Param7
        Operate_struct.Back_Param8 = TempStep.Param8
        Operate_struct.Forth_Param1 = PageEntity.arrayParam(0 + temp_int * 8)
        Operate_struct.Forth_Param2 = PageEntity.arrayParam(1 + temp_int * 8)
        Operate_struct.Forth_Param3 = PageEntity.arrayParam(2 + temp_int * 8)
        Operate_struct.Forth_Param4 = PageEntity.arrayParam(3 + temp_int * 8)
        Operate_struct.Forth_Param5 = PageEntity.arrayParam(4 + temp_int * 8)
        Operate_struct.Forth_Param6 = PageEntity.arrayParam(5 + temp_int * 8)
        Operate_struct.Forth_Param7 = PageEntity.arrayParam(6 + temp_int * 8)
        Operate_struct.Forth_Param8 = PageEntity.arrayParam(7 + temp_int * 8)
        'If Back_JumpTo and Forth_JumpTo none zero, the Undo and Redo should add Label modifying information 
        Operate_struct.Back_JumpTo = TempStep.JumpTO
        ' The jump target follows the same before and after pattern, taken from TempStep and from
        ' TruePage after the branch ran.
        Operate_struct.Forth_JumpTo = PageEntity.TruePage(temp_int).JumpTO

        ' Pushing the record enables Undo if it was off, and askSaveFile marks the script as
        ' having unsaved edits; further down, any entries in Forward_Stack are cleared and its
        ' button disabled, since a new edit ends the redo history.
        Operate_Stack.Push(Operate_struct)
        If StripBtn_Undo.Enabled = False Then StripBtn_Undo.Enabled = True
        askSaveFile = True

        '*******************************************************************
        'If in RUN mode, modify command, Save to ROM button will active
        If canlisten = True Then
            ' While canlisten is set the edit is only flagged in flag_CodeChangeInRun; when not
            ' listening but connected, Save to ROM is enabled and Run and Step are disabled here.
            flag_CodeChangeInRun = True
            'If in normal or EDIT mode, save button will active
        ElseIf flag_ConnectStatus Then
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
            ToolStripButtonEnabled(Me, tsbRun, False)
            ToolStripButtonEnabled(Me, tsbStep, False)
        End If

        'if Undo_Redo buffer no empty, clear it 
        If Forward_Stack.Count > 0 Then : Forward_Stack.Clear() : StripBtn_CaclUndo.Enabled = False : End If

    End Sub 'TBOX_Save()

End Class 'Script
