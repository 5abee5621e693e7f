' Appends one new step to the script on the currently selected script tab, built from the values
' in the instruction editor's controls. The step goes into the slot numbered by that script's
' StepSize. Its function text goes to arrayFunc(StepSize) and its eight parameter strings go to
' the block of arrayParam that starts at 8 * StepSize. Once the step is stored, an "Add" record is
' pushed onto Operate_Stack, Forward_Stack is cleared and the toolbar buttons are updated. The
' step's text is then generated, the step count grows and the list view row is added. If the step
' just before the new one is "Script_Exit 1" or "End 1", the two are swapped in the arrays and in
' the list view, so that the terminator always stays last.
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports System.IO.File
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Threading.Monitor
Imports System.Text.Encoding
Imports System.Reflection.Assembly
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.FileIO
Imports TabControlEx
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Threading.Tasks
Partial Public Class Script
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the editor tab that is showing, checks that the script has room and that InsertCheck
    ''' passes, and fills the step at index StepSize, which is the first unused slot. Undo
    ''' recording, list drawing and the StepSize increment all depend on that index, so it is read
    ''' before anything changes it.
    ''' </summary>
    Private Sub WriteStepText()
        Dim TextTemp As String = ""
        Dim Item_temp As New ListViewItem
        Dim ScriptTemp As ScriptTabPage
        ScriptTemp = TabPage_List(tcScriptNumberSelectedIndex())
        Dim paramTemp As Integer
        ' Each step owns eight consecutive parameter slots. For example, with StepSize 3,
        ' paramTemp is 24 and the new step uses arrayParam(24) through arrayParam(31). paramTemp
        ' keeps this value after StepSize is incremented, and the terminator swap below relies on
        ' that.
        paramTemp = 8 * ScriptTemp.StepSize
        ' The index of the instruction editor tab picks the Select Case branch below; branches
        ' exist for indexes 0 through 30.
        Dim instructionSel As Integer = TabControl1.SelectedIndex
        ' The capacity check runs before any slot is touched, so a full script gets only the
        ' warning and stays unchanged.
        If ScriptTemp.StepSize = TABFUNCNUM Then
            ShowWarning(Me, "A Script can only contain 256 steps.", True, "Warning")
            Return
        End If
        ' If InsertCheck returns False, the method leaves before writing anything, so no partial
        ' step, undo record or list row is produced.
        If InsertCheck() = False Then Exit Sub
        ' The new slot's jump target and breakpoint are reset whatever they held before. Only the
        ' jump-style branches (9, 10, 21, 22, 23, 28, 30) set JumpTO again below; for every other
        ' step it stays "".
        ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = ""
        ScriptTemp.TruePage(ScriptTemp.StepSize).BreakPoint = False
        ' In each branch, the number after the function name equals how many leading parameter
        ' slots carry a value; most branches fill the remaining slots with "". For example,
        ' "SetPositionTrackingParam 4" writes slots 0 to 3 and blanks slots 4 to 7.
        Select Case instructionSel
            Case 0 'Position Tracking
                ' The four tracking values are stored as the raw text of their boxes, with no unit
                ' conversion.
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetPositionTrackingParam 4"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_PositionTrackWdw.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_PositionTrackTime.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = TBox_PositionFollowWdw.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 3) = TBox_PositionFollowTime.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 1 'Velocity Tracking
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetVelocityTrackingParam 2"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_VelocityWdw.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_VelocityTrackTime.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 2 'Position Loop
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetPositionLoopGain 1"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_PosLoopKp.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 3 'Velocity Loop
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetVelocityLoopGain 4"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_VelLoopVp.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_VelLoopVi.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = TBox_VelLoopFFVelGain.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 3) = TBox_VelLoopFFAccGain.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 4 'Current Loop
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetCurrentLoopGain 2"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_CurrLoopCp.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_CurrLoopCi.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 5 'Position Mode
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "PositionMove 6"
                ' Slot 0 holds the move type: "0" for the absolute radio button and "1" for
                ' relative. Slot 5 holds "1" or "0" from the wait checkbox. Slots 1 to 4 are
                ' filled next, and the order of writing makes no difference because each slot is
                ' written once.
                If RadioBt_Absolute.Checked Then ScriptTemp.arrayParam(paramTemp + 0) = 0.ToString
                If RadioBt_Relative.Checked Then ScriptTemp.arrayParam(paramTemp + 0) = 1.ToString
                If ChkBox_WaitForPosition.Checked Then ScriptTemp.arrayParam(paramTemp + 5) = 1.ToString Else ScriptTemp.arrayParam(paramTemp + 5) = 0.ToString
                ' Position, velocity, acceleration and deceleration go through ValueRegConvert
                ' with the matching Unit2Cnt factor. Deceleration uses the same Unit2Cnt_A factor
                ' as acceleration.
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert(TBox_Position.Text, Unit2Cnt_P)
                ScriptTemp.arrayParam(paramTemp + 2) = ValueRegConvert(TBox_PModeVelocity.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 3) = ValueRegConvert(TBox_PModeAcceleration.Text, Unit2Cnt_A)
                ScriptTemp.arrayParam(paramTemp + 4) = ValueRegConvert(TBox_PModeDeceleration.Text, Unit2Cnt_A)
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 6 'Velocity Move
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "VelocityMove 4"
                ScriptTemp.arrayParam(paramTemp + 0) = ValueRegConvert(TBox_VModeVelocity.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert(TBox_VModeAcceleration.Text, Unit2Cnt_A)
                ScriptTemp.arrayParam(paramTemp + 2) = ValueRegConvert(TBox_VModeDeceleration.Text, Unit2Cnt_A)
                ' The wait flag is stored as "1" or "0" in slot 3, right after the three converted
                ' motion values.
                If ChkBox_WaitForVelocity.Checked Then ScriptTemp.arrayParam(paramTemp + 3) = "1" Else ScriptTemp.arrayParam(paramTemp + 3) = "0"
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 7 'Direct Velocity
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "DirectVelocity 1"
                ScriptTemp.arrayParam(paramTemp + 0) = ValueRegConvert(TBox_DirectVelocity.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 8 'Current Move
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "CurrentMove 2"
                ' The current value is stored as typed, while the ramp goes through
                ' ValueRegConvert_ForCurrentRamp with a factor of 0.001.
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_Current.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert_ForCurrentRamp(TBox_CurrentRamp.Text, 0.001)
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 9 'Wait Move
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "WaitMoveDone 3"
                ' Slot 0 is always "0" here; the timeout goes in slot 1 and the label in slot 2.
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' When the timeout box is disabled, the fixed value 1000001 is written in place of
                ' its text.
                If TBox_WaitMoveDone.Enabled Then ScriptTemp.arrayParam(paramTemp + 1) = TBox_WaitMoveDone.Text.ToString Else ScriptTemp.arrayParam(paramTemp + 1) = 1000001.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = Combo_WMDLabel.Text
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ' The label is also copied into JumpTO, so the step's jump target travels with it
                ' and reaches the undo record through Forth_JumpTo.
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_WMDLabel.Text
            Case 10 'Wait Position
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "WaitPosition 5"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' The target position is converted with Unit2Cnt_P, and a disabled timeout box
                ' gives 1000001 as in the wait-move branch.
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert(TBox_WaitPosPosition.Text, Unit2Cnt_P)
                If TBox_WaitPosTimeOut.Enabled Then ScriptTemp.arrayParam(paramTemp + 2) = TBox_WaitPosTimeOut.Text.ToString Else ScriptTemp.arrayParam(paramTemp + 2) = 1000001.ToString
                ' The comparison combo is reduced to a flag: index 0 gives "0", and any other
                ' index, including -1 when nothing is selected, gives "1".
                If ComboBox_WaitPosMoreLess.SelectedIndex = 0 Then ScriptTemp.arrayParam(paramTemp + 3) = "0" Else ScriptTemp.arrayParam(paramTemp + 3) = "1"
                ' A jump label is written only when its combo is enabled. Otherwise slot 4 is
                ' blank and JumpTO keeps the "" set before the Select Case.
                If Combo_WPJLab.Enabled Then
                    ScriptTemp.arrayParam(paramTemp + 4) = Combo_WPJLab.Text
                    ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_WPJLab.Text
                Else
                    ScriptTemp.arrayParam(paramTemp + 4) = ""
                End If
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 11 'WaitDelayTime
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "WaitDelayTime 1"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_WaitTime.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 12 'Position Limit
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetPositionLimit 2"
                ' The maximum limit goes in slot 0 and the minimum in slot 1, both converted with
                ' the position factor.
                ScriptTemp.arrayParam(paramTemp + 0) = ValueRegConvert(TBox_PosLimitMax.Text, Unit2Cnt_P)
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert(TBox_PosLimitMin.Text, Unit2Cnt_P)
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 13 'Velocity Limit
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetVelocityLimit 1"
                ScriptTemp.arrayParam(paramTemp + 0) = ValueRegConvert(TBox_VelocityLimit.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 14 'Current Limit
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "SetCurrentLimit 3"
                ' The three current limits are stored as raw text, in the order peak, I2T and
                ' count.
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_CurrPeakLimit.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_CurrI2TLimit.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = TBox_CurrCntLimit.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 15 'Motor ON
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "MotorOn 1"
                ' The selected mode text is mapped to a numeric code; for example, "Profile
                ' Velocity" gives "3" and "Direct Torque" gives "-2". A text that matches none of
                ' the cases leaves slot 0 holding whatever it had. A selection is required,
                ' because Items.Item(-1) throws.
                Select Case ComboBox_MotorOn.Items.Item(ComboBox_MotorOn.SelectedIndex)
                    Case "Direct Torque"
                        ScriptTemp.arrayParam(paramTemp + 0) = "-2"
                    Case "Direct Voltage"
                        ScriptTemp.arrayParam(paramTemp + 0) = "-1"
                    Case "Direct Position"
                        ScriptTemp.arrayParam(paramTemp + 0) = "-4"
                    Case "Direct Velocity"
                        ScriptTemp.arrayParam(paramTemp + 0) = "-3"
                    Case "Profile Position"
                        ScriptTemp.arrayParam(paramTemp + 0) = "1"
                    Case "Profile Velocity"
                        ScriptTemp.arrayParam(paramTemp + 0) = "3"
                    Case "Profile Torque"
                        ScriptTemp.arrayParam(paramTemp + 0) = "4"
                    Case "Home"
                        ScriptTemp.arrayParam(paramTemp + 0) = "6"
                End Select
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 16 'Home
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "Home 8"
                ' SelectedItem must not be Nothing here, or ToString throws; the method text is
                ' stored as shown in the combo.
                ScriptTemp.arrayParam(paramTemp + 0) = ComboBox_HomeMethod.SelectedItem.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = ValueRegConvert(TBox_HomeFastVel.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 2) = ValueRegConvert(TBox_HomeSlowVel.Text, Unit2Cnt_V)
                ScriptTemp.arrayParam(paramTemp + 3) = ValueRegConvert(TBox_HomeAccDec.Text, Unit2Cnt_A)
                ScriptTemp.arrayParam(paramTemp + 4) = ValueRegConvert(TBox_HomeOffset.Text, Unit2Cnt_P)
                ' Text containing "FR" is stored unchanged. Any other text is parsed with CDbl and
                ' scaled by 0.01, so "50" becomes "0.5". A non-numeric text then throws
                ' InvalidCastException.
                If TBox_HomeCurrentLimit.Text.Contains("FR") Then
                    ScriptTemp.arrayParam(paramTemp + 5) = TBox_HomeCurrentLimit.Text
                Else
                    ScriptTemp.arrayParam(paramTemp + 5) = (CDbl(TBox_HomeCurrentLimit.Text) * 0.01).ToString
                End If
                ' The delay time is converted with ValueRegConvert using the fixed factor 20, not
                ' a Unit2Cnt factor.
                ScriptTemp.arrayParam(paramTemp + 6) = ValueRegConvert(TBox_HomeDelayTime.Text, 20)
                ' The final slot holds the wait flag, "1" or "0", so this branch fills all eight
                ' slots.
                If ChkBox_WaitHome.Checked Then ScriptTemp.arrayParam(paramTemp + 7) = "1" Else ScriptTemp.arrayParam(paramTemp + 7) = "0"
            Case 17 'Direct Position
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "DirectPosition 1"
                ScriptTemp.arrayParam(paramTemp + 0) = ValueRegConvert(TBox_DirPosition.Text, Unit2Cnt_P)
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 18 'MotorOff
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "MotorOff 1"
                ' Motor off carries only the fixed parameter "0".
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 19 'DirectTorque
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "DirectTorque 1"
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_DirTorqIq.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 20 'DirectVoltage
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "DirectVoltage 2"
                ' Vq goes in slot 0 and Vd in slot 1, both as raw text.
                ScriptTemp.arrayParam(paramTemp + 0) = TBox_DirVoltVq.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_DirVoltVd.Text.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 21 'Unconditional Jump
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "Unconditional_Jump 4"
                ' The first three slots are fixed "0" and the label goes in slot 3; the label is
                ' also stored in JumpTO below.
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ScriptTemp.arrayParam(paramTemp + 1) = "0"
                ScriptTemp.arrayParam(paramTemp + 2) = "0"
                ScriptTemp.arrayParam(paramTemp + 3) = Combo_UncJLabel.Text
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_UncJLabel.Text
            Case 22 'ForLoop Jump
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "ForLoop_Jump 5"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' The loop count text is stored unchanged in slot 1, between fixed zeros, and the
                ' label goes in slot 4.
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_ForLoopCntN.Text
                ScriptTemp.arrayParam(paramTemp + 2) = "0"
                ScriptTemp.arrayParam(paramTemp + 3) = "0"
                ScriptTemp.arrayParam(paramTemp + 4) = Combo_ForJLabel.Text
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_ForJLabel.Text
            Case 23 'Conditional Jump Int


                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "Conditional_Jump_Int 6"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' Mid(text, 3) drops the first two characters of the register combo text, so "IR5"
                ' becomes "5".
                ScriptTemp.arrayParam(paramTemp + 1) = Mid(Combo_CondJumpReg.Text, 3)
                ' The compare value fills two slots: IROrNum of the text in slot 2 and
                ' IRCorrespond of the same text in slot 3.
                ScriptTemp.arrayParam(paramTemp + 2) = IROrNum(TBox_CondJumpVal.Text)
                ScriptTemp.arrayParam(paramTemp + 3) = IRCorrespond(TBox_CondJumpVal.Text)
                ' The operator is stored as the combo's 0-based index. The IntMath and FloatMath
                ' branches add 1 to theirs instead.
                ScriptTemp.arrayParam(paramTemp + 4) = Combo_CondJumpOpera.SelectedIndex.ToString
                ScriptTemp.arrayParam(paramTemp + 5) = Combo_CondJumpLabel.Text
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_CondJumpLabel.Text
            Case 24 'If Register Set
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "IfRegisterSet 7"
                ScriptTemp.arrayParam(paramTemp + 0) = REGCorrespond(TBox_CondRegSetIf.Text)
                ' TypeCorrespond gives a type code as a string. For "0" the whole text is kept;
                ' for "1" or "2" the first two characters are dropped. Any other code leaves slot
                ' 2 unchanged.
                ScriptTemp.arrayParam(paramTemp + 1) = TypeCorrespond(TBox_CondRegSetIfVal.Text)
                Select Case ScriptTemp.arrayParam(paramTemp + 1)
                    Case "0"
                        ScriptTemp.arrayParam(paramTemp + 2) = TBox_CondRegSetIfVal.Text
                    Case "1"
                        ScriptTemp.arrayParam(paramTemp + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
                    Case "2"
                        ScriptTemp.arrayParam(paramTemp + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
                End Select
                ' The integer SelectedIndex is converted implicitly to a string when assigned, so
                ' index 2 becomes "2".
                ScriptTemp.arrayParam(paramTemp + 3) = Combo_CondRegSetOpera.SelectedIndex
                ScriptTemp.arrayParam(paramTemp + 4) = TypeCorrespond(TBox_CondRegSetVal.Text)
                ' The value to set is decoded the same way as the condition value, with the type
                ' in slot 4 and the value in slot 5.
                Select Case ScriptTemp.arrayParam(paramTemp + 4)
                    Case "0"
                        ScriptTemp.arrayParam(paramTemp + 5) = TBox_CondRegSetVal.Text
                    Case "1"
                        ScriptTemp.arrayParam(paramTemp + 5) = Mid(TBox_CondRegSetVal.Text, 3)
                    Case "2"
                        ScriptTemp.arrayParam(paramTemp + 5) = Mid(TBox_CondRegSetVal.Text, 3)
                End Select
                ' The destination register goes in slot 6, giving the seven values that
                ' "IfRegisterSet 7" declares.
                ScriptTemp.arrayParam(paramTemp + 6) = REGCorrespond(TBox_CondRegSetReg.Text)
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 25 'lable
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "Label 2"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ScriptTemp.arrayParam(paramTemp + 1) = TBox_Label.Text
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ' Besides storing the label text in slot 1, the label is registered through
                ' Lab_Add as a Label2Step whose JumpStep is 0.
                Dim LabTemp As Label2Step
                LabTemp = New Label2Step
                LabTemp.Label = TBox_Label.Text
                LabTemp.JumpStep = 0
                Call Lab_Add(LabTemp)
            Case 26 'Integer Mathematics
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "IntMath 6"
                ' With operator index 7, the first operand pair is written as 0 and 0 (converted
                ' to "0"); any other index fills it from IROrNum and IRCorrespond. For example,
                ' index 7 gives slots 0 and 1 "0" and slot 4 "8".
                If Combo_IMathOperator.SelectedIndex = 7 Then
                    ScriptTemp.arrayParam(paramTemp + 0) = 0
                    ScriptTemp.arrayParam(paramTemp + 1) = 0
                Else
                    ScriptTemp.arrayParam(paramTemp + 0) = IROrNum(Combo_IMathOpd1.Text)
                    ScriptTemp.arrayParam(paramTemp + 1) = IRCorrespond(Combo_IMathOpd1.Text)
                End If
                ' With operator index 8, the second operand pair is zeroed in the same way.
                If Combo_IMathOperator.SelectedIndex = 8 Then
                    ScriptTemp.arrayParam(paramTemp + 2) = 0
                    ScriptTemp.arrayParam(paramTemp + 3) = 0
                Else
                    ScriptTemp.arrayParam(paramTemp + 2) = IROrNum(Combo_IMathOpd2.Text)
                    ScriptTemp.arrayParam(paramTemp + 3) = IRCorrespond(Combo_IMathOpd2.Text)
                End If
                ScriptTemp.arrayParam(paramTemp + 4) = (Combo_IMathOperator.SelectedIndex + 1).ToString '0-based to 1-based
                ' The result register goes in slot 5 through IRCorrespond, giving the six values
                ' that "IntMath 6" declares.
                ScriptTemp.arrayParam(paramTemp + 5) = IRCorrespond(Combo_IMathResult.Text)
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""

            Case 27 'Floating Point Mathematics
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "FloatMath 6"
                ' Unlike IntMath, the first operand is always filled. Only the second operand is
                ' zeroed, and only for operator index 4, which stores opcode "5".
                ScriptTemp.arrayParam(paramTemp + 0) = FROrNum(Combo_FMathOpd1.Text)
                ScriptTemp.arrayParam(paramTemp + 1) = FRCorrespond(Combo_FMathOpd1.Text)
                If Combo_FMathOperator.SelectedIndex = 4 Then
                    ScriptTemp.arrayParam(paramTemp + 2) = 0
                    ScriptTemp.arrayParam(paramTemp + 3) = 0
                Else
                    ScriptTemp.arrayParam(paramTemp + 2) = FROrNum(Combo_FMathOpd2.Text)
                    ScriptTemp.arrayParam(paramTemp + 3) = FRCorrespond(Combo_FMathOpd2.Text)
                End If
                ScriptTemp.arrayParam(paramTemp + 4) = (Combo_FMathOperator.SelectedIndex + 1).ToString
                ScriptTemp.arrayParam(paramTemp + 5) = FRCorrespond(Combo_FMathResult.Text)
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
            Case 28 'Conditional Jump Float
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "Conditional_Jump_Float 6"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' This branch matches the integer conditional jump, except that the value goes
                ' through FROrNum and FRCorrespond; the register text again loses its first two
                ' characters.
                ScriptTemp.arrayParam(paramTemp + 1) = Mid(Combo_CondJpFloatReg.Text, 3)
                ScriptTemp.arrayParam(paramTemp + 2) = FROrNum(TBox_CondJpFloatVal.Text)
                ScriptTemp.arrayParam(paramTemp + 3) = FRCorrespond(TBox_CondJpFloatVal.Text)
                ScriptTemp.arrayParam(paramTemp + 4) = Combo_CondJpFloatOpera.SelectedIndex.ToString
                ScriptTemp.arrayParam(paramTemp + 5) = Combo_CondJpFloatLabel.Text
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Combo_CondJpFloatLabel.Text
            Case 29 'Get/Set Register
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "GetSetRegister 3"
                ' With Get selected, slot 2 is "0"; with Set selected, it is "1". If neither radio
                ' is checked, no slots are written in this branch.
                If RadioBt_GSRegGet.Checked Then
                    ' An ID containing "0x" goes through H2D. Any other ID goes through Val, which
                    ' reads the leading number and stops at the first character it can't use, so
                    ' "12ab" gives "12" and "" gives "0".
                    If TBox_GSRegGetID.Text.Contains("0x") Then ScriptTemp.arrayParam(paramTemp + 0) = H2D(TBox_GSRegGetID.Text)
                    If Not (TBox_GSRegGetID.Text.Contains("0x")) Then ScriptTemp.arrayParam(paramTemp + 0) = Val(TBox_GSRegGetID.Text).ToString
                    ' A register text starting with "IR" keeps the digits after its first two
                    ' characters. Any other prefix gives that number plus 32, so "XY3" becomes
                    ' "35".
                    If Mid(TBox_GSRegGetToReg.Text, 1, 2) = "IR" Then
                        ScriptTemp.arrayParam(paramTemp + 1) = Mid(TBox_GSRegGetToReg.Text, 3)
                    Else
                        ScriptTemp.arrayParam(paramTemp + 1) = (Val(Mid(TBox_GSRegGetToReg.Text, 3)) + 32).ToString
                    End If
                    ScriptTemp.arrayParam(paramTemp + 2) = "0"
                ElseIf RadioBt_GSRegSet.Checked Then
                    If TBox_GSRegSetID.Text.Contains("0x") Then ScriptTemp.arrayParam(paramTemp + 0) = H2D(TBox_GSRegSetID.Text)
                    If Not (TBox_GSRegSetID.Text.Contains("0x")) Then ScriptTemp.arrayParam(paramTemp + 0) = Val(TBox_GSRegSetID.Text).ToString
                    ' The Set case uses the same "IR" test and the same +32 offset as Get, applied
                    ' to the value box.
                    If Mid(TBox_GSRegSetToVal.Text, 1, 2) = "IR" Then
                        ScriptTemp.arrayParam(paramTemp + 1) = Mid(TBox_GSRegSetToVal.Text, 3)
                    Else
                        ScriptTemp.arrayParam(paramTemp + 1) = (Val(Mid(TBox_GSRegSetToVal.Text, 3)) + 32).ToString
                    End If
                    ScriptTemp.arrayParam(paramTemp + 2) = "1"
                End If
            Case 30 'Digital IO Jump
                ScriptTemp.arrayFunc(ScriptTemp.StepSize) = "DIn_Jump 4"
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ' The input number and the high/low choice are both stored as 0-based combo
                ' indexes.
                ScriptTemp.arrayParam(paramTemp + 1) = Cbo_IOJ_DINP.SelectedIndex.ToString
                ScriptTemp.arrayParam(paramTemp + 2) = Cbo_IOJ_HL.SelectedIndex.ToString
                ScriptTemp.arrayParam(paramTemp + 3) = Cbo_IOJ_Label.Text
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO = Cbo_IOJ_Label.Text
        End Select
        ' The undo record describes the slot at the old StepSize, so it must be built before the
        ' increment further down. The Back fields are empty and false because the slot held no
        ' step before, and the Forth fields copy the new function, its eight parameters and its
        ' jump target.
        Dim OPertemp1 As Operator_t
        OPertemp1 = New Operator_t
        OPertemp1.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
        ' PopN 1 with Operate "Add" records this as a single-step addition at column ColumnL.
        OPertemp1.PopN = 1
        OPertemp1.ColumnL = ScriptTemp.StepSize
        OPertemp1.Func = ScriptTemp.arrayFunc(ScriptTemp.StepSize)
        OPertemp1.Operate = "Add"
        OPertemp1.Back_Param1 = ""
        OPertemp1.Back_Param2 = ""
        OPertemp1.Back_Param3 = ""
        OPertemp1.Back_Param4 = ""
        OPertemp1.Back_Param5 = ""
        OPertemp1.Back_Param6 = ""
        OPertemp1.Back_Param7 = ""
        OPertemp1.Back_Param8 = ""
        OPertemp1.Forth_Param1 = ScriptTemp.arrayParam(paramTemp + 0)
        OPertemp1.Forth_Param2 = ScriptTemp.arrayParam(paramTemp + 1)
        OPertemp1.Forth_Param3 = ScriptTemp.arrayParam(paramTemp + 2)
        OPertemp1.Forth_Param4 = ScriptTemp.arrayParam(paramTemp + 3)
        OPertemp1.Forth_Param5 = ScriptTemp.arrayParam(paramTemp + 4)
        OPertemp1.Forth_Param6 = ScriptTemp.arrayParam(paramTemp + 5)
        OPertemp1.Forth_Param7 = ScriptTemp.arrayParam(paramTemp + 6)
        OPertemp1.Forth_Param8 = ScriptTemp.arrayParam(paramTemp + 7)
        OPertemp1.Back_JumpTo = ""
        OPertemp1.Forth_JumpTo = ScriptTemp.TruePage(ScriptTemp.StepSize).JumpTO
        OPertemp1.Back_BreakPoint = False
        OPertemp1.Forth_BreakPoint = False
        ' Pushing the record before the list is updated means the record describes the step's
        ' position before any terminator swap moves it up by one.
        Operate_Stack.Push(OPertemp1)
        ' The undo button is enabled as soon as at least one record is on Operate_Stack.
        If Not StripBtn_Undo.Enabled Then StripBtn_Undo.Enabled = True
        ' The script is marked as changed, so askSaveFile is set.
        askSaveFile = True
        ' The ROM-save and memory buttons are enabled only while flag_ConnectStatus shows a
        ' connection. Run and step are disabled after every edit.
        If flag_ConnectStatus = True Then
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
            ToolStripButtonEnabled(Me, StripBtn_Memory, True)
        End If
        ToolStripButtonEnabled(Me, tsbRun, False)
        ToolStripButtonEnabled(Me, tsbStep, False)
        ' A new edit clears everything on Forward_Stack and disables StripBtn_CaclUndo, so records
        ' kept there can't be replayed over the changed script.
        If Forward_Stack.Count > 0 Then
            Forward_Stack.Clear()
            StripBtn_CaclUndo.Enabled = False
        End If
        ' The line text is generated while StepSize still points at the new slot, so
        ' Text_GenLineTxt reads that step's function and parameters.
        TextTemp = Text_GenLineTxt(ScriptTemp.arrayFunc(ScriptTemp.StepSize), ScriptTemp, ScriptTemp.StepSize)
        ' After the increment, StepSize is the step count and the new step sits at StepSize - 1.
        ' Any positive count clears isBlankScript.
        ScriptTemp.StepSize += 1
        If ScriptTemp.StepSize > 0 Then isBlankScript = False
        ' With at least two steps, the step just before the new one is checked for being a
        ' terminator. The first step added takes the plain branch at the end.
        If (ScriptTemp.StepSize >= 2) Then
            ' For example, with steps 0 to 4 and step 4 "Script_Exit 1", the new step is written
            ' at 5 and StepSize becomes 6. The swap then puts the new function at index 4 and
            ' "Script_Exit 1" at index 5.
            If ScriptTemp.arrayFunc(ScriptTemp.StepSize - 2) = "Script_Exit 1" Then
                ScriptTemp.arrayFunc(ScriptTemp.StepSize - 2) = ScriptTemp.arrayFunc(ScriptTemp.StepSize - 1)
                ScriptTemp.arrayFunc(ScriptTemp.StepSize - 1) = "Script_Exit 1"
                ' JumpTO and BreakPoint are swapped together with the function, so each index
                ' keeps its own jump target and breakpoint.
                Dim jumpSwap As String = ScriptTemp.TruePage(ScriptTemp.StepSize - 2).JumpTO
                Dim breakSwap As Boolean = ScriptTemp.TruePage(ScriptTemp.StepSize - 2).BreakPoint
                ScriptTemp.TruePage(ScriptTemp.StepSize - 2).JumpTO = ScriptTemp.TruePage(ScriptTemp.StepSize - 1).JumpTO
                ScriptTemp.TruePage(ScriptTemp.StepSize - 2).BreakPoint = ScriptTemp.TruePage(ScriptTemp.StepSize - 1).BreakPoint
                ScriptTemp.TruePage(ScriptTemp.StepSize - 1).JumpTO = jumpSwap
                ScriptTemp.TruePage(ScriptTemp.StepSize - 1).BreakPoint = breakSwap

                ' paramTemp still equals 8 times the old StepSize, so paramTemp - 8 is the
                ' terminator's old block. The new step's eight parameters are copied down into it.
                ScriptTemp.arrayParam(paramTemp - 8 + 0) = ScriptTemp.arrayParam(paramTemp + 0)
                ScriptTemp.arrayParam(paramTemp - 8 + 1) = ScriptTemp.arrayParam(paramTemp + 1)
                ScriptTemp.arrayParam(paramTemp - 8 + 2) = ScriptTemp.arrayParam(paramTemp + 2)
                ScriptTemp.arrayParam(paramTemp - 8 + 3) = ScriptTemp.arrayParam(paramTemp + 3)
                ScriptTemp.arrayParam(paramTemp - 8 + 4) = ScriptTemp.arrayParam(paramTemp + 4)
                ScriptTemp.arrayParam(paramTemp - 8 + 5) = ScriptTemp.arrayParam(paramTemp + 5)
                ScriptTemp.arrayParam(paramTemp - 8 + 6) = ScriptTemp.arrayParam(paramTemp + 6)
                ScriptTemp.arrayParam(paramTemp - 8 + 7) = ScriptTemp.arrayParam(paramTemp + 7)

                ' The last block becomes the terminator's parameters: "0" followed by seven empty
                ' strings.
                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ' The terminator's old row, at index StepSize - 2, is removed before the new
                ' step's row and a new terminator row are added, so the list matches the swapped
                ' arrays.
                ScriptTemp.FunctionText.Items.RemoveAt(ScriptTemp.StepSize - 2)

                Dim Item_end As New ListViewItem
                Dim string_temp(2) As String

                ' The generated text still holds the old index. It is split on spaces and rebuilt
                ' from the moved index and element 1, so "5 X" becomes "4 X". Any words after the
                ' second one are dropped.
                string_temp = Split(TextTemp, " ")
                TextTemp = (ScriptTemp.StepSize - 1).ToString + " " + string_temp(1)
                Item_temp.SubItems.Add(TextTemp)
                ' The terminator row is numbered with the new StepSize and drawn in brown, like
                ' the terminator row it replaces.
                TextTemp = ScriptTemp.StepSize.ToString + " Script_Exit"
                Item_end.SubItems.Add(TextTemp)
                Item_end.ForeColor = Color.Brown

                ScriptTemp.FunctionText.Items.Add(Item_temp)
                ScriptTemp.FunctionText.Items.Add(Item_end)

                ' This scrolls the list so the terminator row, now last, is visible, and then
                ' stores ScriptTemp back at the selected script index.
                ScriptTemp.FunctionText.EnsureVisible(ScriptTemp.StepSize - 1)
                TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTemp
            ElseIf ScriptTemp.arrayFunc(ScriptTemp.StepSize - 2) = "End 1" Then
                ScriptTemp.arrayFunc(ScriptTemp.StepSize - 2) = ScriptTemp.arrayFunc(ScriptTemp.StepSize - 1)
                ScriptTemp.arrayFunc(ScriptTemp.StepSize - 1) = "End 1"
                Dim jumpSwap As String = ScriptTemp.TruePage(ScriptTemp.StepSize - 2).JumpTO
                Dim breakSwap As Boolean = ScriptTemp.TruePage(ScriptTemp.StepSize - 2).BreakPoint
                ScriptTemp.TruePage(ScriptTemp.StepSize - 2).JumpTO = ScriptTemp.TruePage(ScriptTemp.StepSize - 1).JumpTO
                ScriptTemp.TruePage(ScriptTemp.StepSize - 2).BreakPoint = ScriptTemp.TruePage(ScriptTemp.StepSize - 1).BreakPoint
                ScriptTemp.TruePage(ScriptTemp.StepSize - 1).JumpTO = jumpSwap
                ScriptTemp.TruePage(ScriptTemp.StepSize - 1).BreakPoint = breakSwap

                ScriptTemp.arrayParam(paramTemp - 8 + 0) = ScriptTemp.arrayParam(paramTemp + 0)
                ScriptTemp.arrayParam(paramTemp - 8 + 1) = ScriptTemp.arrayParam(paramTemp + 1)
                ScriptTemp.arrayParam(paramTemp - 8 + 2) = ScriptTemp.arrayParam(paramTemp + 2)
                ScriptTemp.arrayParam(paramTemp - 8 + 3) = ScriptTemp.arrayParam(paramTemp + 3)
                ScriptTemp.arrayParam(paramTemp - 8 + 4) = ScriptTemp.arrayParam(paramTemp + 4)
                ScriptTemp.arrayParam(paramTemp - 8 + 5) = ScriptTemp.arrayParam(paramTemp + 5)
                ScriptTemp.arrayParam(paramTemp - 8 + 6) = ScriptTemp.arrayParam(paramTemp + 6)
                ScriptTemp.arrayParam(paramTemp - 8 + 7) = ScriptTemp.arrayParam(paramTemp + 7)

                ScriptTemp.arrayParam(paramTemp + 0) = "0"
                ScriptTemp.arrayParam(paramTemp + 1) = ""
                ScriptTemp.arrayParam(paramTemp + 2) = ""
                ScriptTemp.arrayParam(paramTemp + 3) = ""
                ScriptTemp.arrayParam(paramTemp + 4) = ""
                ScriptTemp.arrayParam(paramTemp + 5) = ""
                ScriptTemp.arrayParam(paramTemp + 6) = ""
                ScriptTemp.arrayParam(paramTemp + 7) = ""
                ScriptTemp.FunctionText.Items.RemoveAt(ScriptTemp.StepSize - 2)

                Dim Item_end As New ListViewItem
                Dim string_temp(2) As String

                string_temp = Split(TextTemp, " ")
                TextTemp = (ScriptTemp.StepSize - 1).ToString + " " + string_temp(1)
                Item_temp.SubItems.Add(TextTemp)
                TextTemp = ScriptTemp.StepSize.ToString + " End"
                Item_end.SubItems.Add(TextTemp)
                Item_end.ForeColor = Color.Brown

                ScriptTemp.FunctionText.Items.Add(Item_temp)
                ScriptTemp.FunctionText.Items.Add(Item_end)

                ScriptTemp.FunctionText.EnsureVisible(ScriptTemp.StepSize - 1)
                TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTemp
            Else
                Item_temp.SubItems.Add(TextTemp)
                ScriptTemp.FunctionText.Items.Add(Item_temp)
                ScriptTemp.FunctionText.EnsureVisible(ScriptTemp.StepSize - 1)
                TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTemp
            End If
        Else
            ' The first step in a script gets an empty first column and state image 0, and it is
            ' not scrolled into view.
            Item_temp.Text = ""
            Item_temp.SubItems.Add(TextTemp)
            Item_temp.StateImageIndex = 0
            ScriptTemp.FunctionText.Items.Add(Item_temp)
            TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTemp
        End If
    End Sub

End Class
