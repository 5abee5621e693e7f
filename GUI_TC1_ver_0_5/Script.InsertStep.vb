' Inserts a new script step above the single selected row of the active script tab, built from
' whichever function node and input controls are selected in the editor. The handler first notes
' which rows carry breakpoints. It then shifts every step's function text, jump label, breakpoint
' flag and eight parameter slots down by one and fills the freed slot from the form controls. Next
' it pushes an "Insert" record onto the undo stack and clears the redo stack. Finally it rebuilds
' the step list so the breakpoint marks follow their steps.
Imports System.IO.Ports
Imports ComLib.Modbus
Imports TCP_Modbus
Imports System.Runtime.InteropServices     ' for DllImport
Imports Microsoft.Threading.Tasks
Imports GUI_TC1_ver_0_5.Parser

Partial Public Class Script
    Inherits Form


    ''' <summary>
    ''' Runs only when a function node is chosen and exactly one step row is selected; with no row
    ''' selected it returns without doing anything, and with several it only warns.
    ''' </summary>
    Private Sub Button_FunctionInsert_Click(sender As Object, e As EventArgs) Handles btnFunctionInsert.Click

        'type 1: One Command Row (Ex:Jump)
        Dim x = New Object()
        ' A null selected node means no tree item is chosen, which the next check treats the same
        ' as an empty function name.
        x = TreeView_FunctionTree.SelectedNode 'check type
        'type 2: One Command Row (Ex:Jump)- Motor >Home

        If strFunctionSelected = "" Or x Is Nothing Then
            Return
        End If
        Dim Cnt As ScriptTabPage = New ScriptTabPage
        ' Works on the page object of the current tab; the same index is used at the end to store
        ' it back into TabPage_List.
        Cnt = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        Dim SelectRowCollection As ListView.SelectedListViewItemCollection = Cnt.FunctionText.SelectedItems

        ' The insert position is the first selected index, so the row count must be exactly one
        ' for that position to be meaningful.
        If SelectRowCollection.Count > 0 Then
            If SelectRowCollection.Count > 1 Then  'If select row > 1
                ShowWarning(Me, "Only one step can be selected for insert function.", True, "Warning")
            Else ' If select row = 1
                'CHECK if the step size = 256
                If Cnt.StepSize = TABFUNCNUM Then
                    ShowWarning(Me, "A Script can only contain 256 steps.", True, "Warning")
                Else
                    'Check Function 
                    If Not InsertCheck() Then Return 'False
                    Dim MyLine As String
                    Dim j As Integer
                    Dim LineNum As Integer
                    Dim ArrParam As Integer
                    'for breakpoint update

                    Dim BPOrgTo(7) As Integer
                    Dim BPOrgFn(7) As Integer
                    ' Each step owns eight consecutive parameter slots, so step n starts at slot
                    ' 8*n; for the selected row 3 the new step's parameters go into slots 24 to
                    ' 31.
                    ArrParam = 8 * Cnt.FunctionText.SelectedIndices(0)
                    LineNum = Cnt.FunctionText.SelectedIndices(0)
                    Dim jj As Integer
                    ' Clears the records before the scan fills them from index 0 upward.
                    For jj = 0 To 6 Step 1
                        BPOrgTo(jj) = 0
                        BPOrgFn(jj) = 0
                    Next

                    ' tmpBPOrgInx is the next free record while scanning; tmpBPNUM ends as the
                    ' number of breakpoint rows found, which bounds the lookup when the list is
                    ' redrawn.
                    Dim tmpBPOrgInx As Integer
                    Dim tmpBPNUM As Integer
                    tmpBPOrgInx = 0
                    tmpBPNUM = 0
                    ' Scans every displayed row, top to bottom, so the records come out sorted by
                    ' row index, which the redraw loop depends on.
                    For j = 0 To Cnt.FunctionText.Items.Count - 1 Step 1
                        ' State image 1 is what this scan treats as a breakpoint mark; the redraw
                        ' loop restores the same index on the moved rows.
                        If (Cnt.FunctionText.Items(j).StateImageIndex = 1) Then
                            ' Rows above the insert point keep their index; rows at or below it
                            ' will move down one, so their recorded index becomes j+1. With marks
                            ' on rows 1 and 4 and an insert at row 2, BPOrgFn becomes {1, 5}.
                            If (j < LineNum) Then
                                BPOrgTo(tmpBPOrgInx) = BPNONACTIVE
                                BPOrgFn(tmpBPOrgInx) = j
                            Else
                                ' For rows that move, BPOrgTo gets the value StepConvert2BP
                                ' returns for this script tab and the row's pre-shift index; rows
                                ' above the insert point get BPNONACTIVE instead.
                                BPOrgTo(tmpBPOrgInx) = StepConvert2BP(TabControl_ScriptNumber.SelectedIndex, j)
                                BPOrgFn(tmpBPOrgInx) = j + 1
                            End If
                            tmpBPOrgInx = tmpBPOrgInx + 1
                            tmpBPNUM = tmpBPNUM + 1

                        End If
                    Next
                    'Line 0 -> 1
                    For j = Cnt.StepSize - 1 To LineNum Step -1
                        ' The loop runs from the last step up to the insert row so each slot is
                        ' copied before it is overwritten; running it forward would spread one
                        ' step over all later slots. With StepSize 5 and row 2, it copies 4 to 5,
                        ' 3 to 4, 2 to 3, then blanks 2.
                        Cnt.arrayFunc(j + 1) = Cnt.arrayFunc(j)
                        Cnt.TruePage(j + 1).JumpTO = Cnt.TruePage(j).JumpTO
                        Cnt.TruePage(j + 1).BreakPoint = Cnt.TruePage(j).BreakPoint
                        Cnt.arrayParam(8 * (j + 1) + 0) = Cnt.arrayParam(8 * j + 0)
                        Cnt.arrayParam(8 * (j + 1) + 1) = Cnt.arrayParam(8 * j + 1)
                        Cnt.arrayParam(8 * (j + 1) + 2) = Cnt.arrayParam(8 * j + 2)
                        Cnt.arrayParam(8 * (j + 1) + 3) = Cnt.arrayParam(8 * j + 3)
                        Cnt.arrayParam(8 * (j + 1) + 4) = Cnt.arrayParam(8 * j + 4)
                        Cnt.arrayParam(8 * (j + 1) + 5) = Cnt.arrayParam(8 * j + 5)
                        Cnt.arrayParam(8 * (j + 1) + 6) = Cnt.arrayParam(8 * j + 6)
                        Cnt.arrayParam(8 * (j + 1) + 7) = Cnt.arrayParam(8 * j + 7)

                        ' On the last pass the insert row has already been copied down, so its
                        ' slot is blanked; any parameter a case below does not set keeps this
                        ' empty string.
                        If (j = LineNum) Then
                            Cnt.arrayFunc(j) = ""
                            Cnt.TruePage(j).JumpTO = ""
                            Cnt.TruePage(j).BreakPoint = False
                            Cnt.arrayParam(8 * j + 0) = ""
                            Cnt.arrayParam(8 * j + 1) = ""
                            Cnt.arrayParam(8 * j + 2) = ""
                            Cnt.arrayParam(8 * j + 3) = ""
                            Cnt.arrayParam(8 * j + 4) = ""
                            Cnt.arrayParam(8 * j + 5) = ""
                            Cnt.arrayParam(8 * j + 6) = ""
                            Cnt.arrayParam(8 * j + 7) = ""
                        End If
                    Next

                    ' Each case writes the function text as "Name N" where N equals how many
                    ' leading parameter slots the case fills, e.g. "WaitPosition 5" uses slots 0
                    ' to 4, and sets the rest to empty strings.
                    Select Case strFunctionSelected
                        Case "Node_PositionTracking"
                            ' The four tracking window and time values are stored as typed, with
                            ' no unit conversion.
                            Cnt.arrayFunc(LineNum) = "SetPositionTrackingParam 4"
                            Cnt.arrayParam(ArrParam + 0) = TBox_PositionTrackWdw.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_PositionTrackTime.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = TBox_PositionFollowWdw.Text.ToString
                            Cnt.arrayParam(ArrParam + 3) = TBox_PositionFollowTime.Text.ToString
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_VelocityTracking"
                            Cnt.arrayFunc(LineNum) = "SetVelocityTrackingParam 2"
                            Cnt.arrayParam(ArrParam + 0) = TBox_VelocityWdw.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_VelocityTrackTime.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_PositionLoopGain"
                            Cnt.arrayFunc(LineNum) = "SetPositionLoopGain 1"
                            Cnt.arrayParam(ArrParam + 0) = TBox_PosLoopKp.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_VelocityLoopGain"
                            Cnt.arrayFunc(LineNum) = "SetVelocityLoopGain 4"
                            Cnt.arrayParam(ArrParam + 0) = TBox_VelLoopVp.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_VelLoopVi.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = TBox_VelLoopFFVelGain.Text.ToString
                            Cnt.arrayParam(ArrParam + 3) = TBox_VelLoopFFAccGain.Text.ToString
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_CurrentLoopGain"
                            Cnt.arrayFunc(LineNum) = "SetCurrentLoopGain 2"
                            Cnt.arrayParam(ArrParam + 0) = TBox_CurrLoopCp.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_CurrLoopCi.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_PositionMove"
                            Cnt.arrayFunc(LineNum) = "PositionMove 6"
                            ' Slot 0 holds 0 for absolute and 1 for relative; with neither button
                            ' checked it stays the empty string written by the shift.
                            If RadioBt_Absolute.Checked Then Cnt.arrayParam(ArrParam + 0) = 0.ToString
                            If RadioBt_Relative.Checked Then Cnt.arrayParam(ArrParam + 0) = 1.ToString
                            ' Slot 5 holds the wait-for-position flag as "1" or "0".
                            If ChkBox_WaitForPosition.Checked Then
                                Cnt.arrayParam(ArrParam + 5) = 1.ToString
                            Else
                                Cnt.arrayParam(ArrParam + 5) = 0.ToString
                            End If
                            ' Position, velocity and acceleration/deceleration inputs go through
                            ' ValueRegConvert with their unit factors Unit2Cnt_P, Unit2Cnt_V and
                            ' Unit2Cnt_A; deceleration reuses the acceleration factor.
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert(TBox_Position.Text, Unit2Cnt_P)
                            Cnt.arrayParam(ArrParam + 2) = ValueRegConvert(TBox_PModeVelocity.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 3) = ValueRegConvert(TBox_PModeAcceleration.Text, Unit2Cnt_A)
                            Cnt.arrayParam(ArrParam + 4) = ValueRegConvert(TBox_PModeDeceleration.Text, Unit2Cnt_A)
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_VelocityMove"
                            Cnt.arrayFunc(LineNum) = "VelocityMove 4"
                            Cnt.arrayParam(ArrParam + 0) = ValueRegConvert(TBox_VModeVelocity.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert(TBox_VModeAcceleration.Text, Unit2Cnt_A)
                            Cnt.arrayParam(ArrParam + 2) = ValueRegConvert(TBox_VModeDeceleration.Text, Unit2Cnt_A)
                            If ChkBox_WaitForVelocity.Checked Then
                                Cnt.arrayParam(ArrParam + 3) = "1"
                            Else : Cnt.arrayParam(ArrParam + 3) = "0"
                            End If
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_DirectVelocity"
                            Cnt.arrayFunc(LineNum) = "DirectVelocity 1"
                            Cnt.arrayParam(ArrParam + 0) = ValueRegConvert(TBox_DirectVelocity.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_CurrentMove"
                            Cnt.arrayFunc(LineNum) = "CurrentMove 2"
                            Cnt.arrayParam(ArrParam + 0) = TBox_Current.Text.ToString
                            ' The ramp uses its own converter with a factor of 1/1000, i.e. 0.001,
                            ' while the current value itself is stored unconverted.
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert_ForCurrentRamp(TBox_CurrentRamp.Text, 1 / 1000)
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_WaitMoveDone"
                            Cnt.arrayFunc(LineNum) = "WaitMoveDone 3"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            ' A disabled timeout box stores the fixed value 1000001 in slot 1
                            ' instead of the box text.
                            If TBox_WaitMoveDone.Enabled Then
                                Cnt.arrayParam(ArrParam + 1) = TBox_WaitMoveDone.Text.ToString
                            Else
                                Cnt.arrayParam(ArrParam + 1) = 1000001.ToString
                            End If
                            ' The jump label is kept twice, in slot 2 and in TruePage.JumpTO, and
                            ' both are empty when the label box is disabled.
                            If Combo_WMDLabel.Enabled Then
                                Cnt.arrayParam(ArrParam + 2) = Combo_WMDLabel.Text
                                Cnt.TruePage(LineNum).JumpTO = Combo_WMDLabel.Text
                            Else
                                Cnt.arrayParam(ArrParam + 2) = ""
                                Cnt.TruePage(LineNum).JumpTO = ""
                            End If
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_WaitPosition"
                            Cnt.arrayFunc(LineNum) = "WaitPosition 5"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert(TBox_WaitPosPosition.Text, Unit2Cnt_P)
                            If TBox_WaitPosTimeOut.Enabled Then
                                Cnt.arrayParam(ArrParam + 2) = TBox_WaitPosTimeOut.Text.ToString
                            Else
                                Cnt.arrayParam(ArrParam + 2) = 1000001.ToString
                            End If
                            ' Only index 0 gives "0"; every other index, including -1 for no
                            ' selection, gives "1".
                            If ComboBox_WaitPosMoreLess.SelectedIndex = 0 Then
                                Cnt.arrayParam(ArrParam + 3) = "0"
                            Else
                                Cnt.arrayParam(ArrParam + 3) = "1"
                            End If
                            If Combo_WPJLab.Enabled Then
                                Cnt.arrayParam(ArrParam + 4) = Combo_WPJLab.Text
                                Cnt.TruePage(LineNum).JumpTO = Combo_WPJLab.Text
                            Else
                                Cnt.arrayParam(ArrParam + 4) = ""
                                Cnt.TruePage(LineNum).JumpTO = ""
                            End If
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_WaitDelayTime"
                            Cnt.arrayFunc(LineNum) = "WaitDelayTime 1"
                            Cnt.arrayParam(ArrParam + 0) = TBox_WaitTime.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_PositionLimit"
                            Cnt.arrayFunc(LineNum) = "SetPositionLimit 2"
                            Cnt.arrayParam(ArrParam + 0) = ValueRegConvert(TBox_PosLimitMax.Text, Unit2Cnt_P)
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert(TBox_PosLimitMin.Text, Unit2Cnt_P)
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_VelocityLimit"
                            Cnt.arrayFunc(LineNum) = "SetVelocityLimit 1"
                            Cnt.arrayParam(ArrParam + 0) = ValueRegConvert(TBox_VelocityLimit.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_CurrentLimit"
                            Cnt.arrayFunc(LineNum) = "SetCurrentLimit 3"
                            Cnt.arrayParam(ArrParam + 0) = TBox_CurrPeakLimit.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_CurrI2TLimit.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = TBox_CurrCntLimit.Text.ToString
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_MotorOn"
                            Cnt.arrayFunc(LineNum) = "MotorOn 1"
                            ' Maps the displayed mode name to its numeric code and requires a
                            ' selected item; text matching no case leaves slot 0 empty.
                            Select Case ComboBox_MotorOn.Items.Item(ComboBox_MotorOn.SelectedIndex)
                                Case "Direct Torque" : Cnt.arrayParam(ArrParam + 0) = "-2"
                                Case "Direct Voltage" : Cnt.arrayParam(ArrParam + 0) = "-1"
                                Case "Direct Position" : Cnt.arrayParam(ArrParam + 0) = "-4"
                                Case "Direct Velocity" : Cnt.arrayParam(ArrParam + 0) = "-3"
                                Case "Profile Position" : Cnt.arrayParam(ArrParam + 0) = "1"
                                Case "Profile Velocity" : Cnt.arrayParam(ArrParam + 0) = "3"
                                Case "Profile Torque" : Cnt.arrayParam(ArrParam + 0) = "4"
                                Case "Home" : Cnt.arrayParam(ArrParam + 0) = "6"
                            End Select
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_Home"
                            Cnt.arrayFunc(LineNum) = "Home 8"
                            ' Home is the one case that uses all eight slots: method, two
                            ' velocities, acceleration, offset, current limit, delay and the wait
                            ' flag.
                            Cnt.arrayParam(ArrParam + 0) = ComboBox_HomeMethod.SelectedItem.ToString
                            Cnt.arrayParam(ArrParam + 1) = ValueRegConvert(TBox_HomeFastVel.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 2) = ValueRegConvert(TBox_HomeSlowVel.Text, Unit2Cnt_V)
                            Cnt.arrayParam(ArrParam + 3) = ValueRegConvert(TBox_HomeAccDec.Text, Unit2Cnt_A)
                            Cnt.arrayParam(ArrParam + 4) = ValueRegConvert(TBox_HomeOffset.Text, Unit2Cnt_P)
                            ' A current limit containing "FR" is stored as typed; otherwise the
                            ' number is scaled by 0.01, so "50" becomes "0.5".
                            If TBox_HomeCurrentLimit.Text.Contains("FR") Then
                                Cnt.arrayParam(ArrParam + 5) = TBox_HomeCurrentLimit.Text
                            Else : Cnt.arrayParam(ArrParam + 5) = CStr(CDbl(TBox_HomeCurrentLimit.Text) * 0.01)
                            End If
                            ' The delay time is converted with the fixed factor 20 rather than a
                            ' unit factor.
                            Cnt.arrayParam(ArrParam + 6) = ValueRegConvert(TBox_HomeDelayTime.Text, 20)
                            If ChkBox_WaitHome.Checked Then
                                Cnt.arrayParam(ArrParam + 7) = "1"
                            Else
                                Cnt.arrayParam(ArrParam + 7) = "0"
                            End If
                        Case "Node_DirectPosition"
                            Cnt.arrayFunc(LineNum) = "DirectPosition 1"
                            Cnt.arrayParam(ArrParam + 0) = ValueRegConvert(TBox_DirPosition.Text, Unit2Cnt_P)
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_MotorOff"
                            Cnt.arrayFunc(LineNum) = "MotorOff 1"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_DirectTorque"
                            Cnt.arrayFunc(LineNum) = "DirectTorque 1"
                            Cnt.arrayParam(ArrParam + 0) = TBox_DirTorqIq.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = ""
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_DirectVoltage"
                            Cnt.arrayFunc(LineNum) = "DirectVoltage 2"
                            Cnt.arrayParam(ArrParam + 0) = TBox_DirVoltVq.Text.ToString
                            Cnt.arrayParam(ArrParam + 1) = TBox_DirVoltVd.Text.ToString
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_Unconditional_Jump"
                            Cnt.arrayFunc(LineNum) = "Unconditional_Jump 4"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = "0"
                            Cnt.arrayParam(ArrParam + 2) = "0"
                            Cnt.arrayParam(ArrParam + 3) = Combo_UncJLabel.Text
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            ' Jump steps copy their target label into TruePage.JumpTO as well as
                            ' the parameter slot; the undo record below reads JumpTO.
                            Cnt.TruePage(LineNum).JumpTO = Combo_UncJLabel.Text
                        Case "Node_ForLoop_Jump"
                            Cnt.arrayFunc(LineNum) = "ForLoop_Jump 5"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = TBox_ForLoopCntN.Text
                            Cnt.arrayParam(ArrParam + 2) = "0"
                            Cnt.arrayParam(ArrParam + 3) = "0"
                            Cnt.arrayParam(ArrParam + 4) = Combo_ForJLabel.Text
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            Cnt.TruePage(LineNum).JumpTO = Combo_ForJLabel.Text
                        Case "Node_Conditional_Jump_Int"
                            Cnt.arrayFunc(LineNum) = "Conditional_Jump_Int 6"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            ' Mid(text, 3) drops the first two characters, so a register entry
                            ' such as "IR5" is stored as "5".
                            Cnt.arrayParam(ArrParam + 1) = Mid(Combo_CondJumpReg.Text, 3)
                            Cnt.arrayParam(ArrParam + 2) = IROrNum(TBox_CondJumpVal.Text)
                            Cnt.arrayParam(ArrParam + 3) = IRCorrespond(TBox_CondJumpVal.Text)
                            Cnt.arrayParam(ArrParam + 4) = Combo_CondJumpOpera.SelectedIndex.ToString
                            Cnt.arrayParam(ArrParam + 5) = Combo_CondJumpLabel.Text
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            Cnt.TruePage(LineNum).JumpTO = Combo_CondJumpLabel.Text
                        Case "Node_IfRegisterSet"
                            Cnt.arrayFunc(LineNum) = "IfRegisterSet 7"
                            Cnt.arrayParam(ArrParam + 0) = REGCorrespond(TBox_CondRegSetIf.Text)
                            Cnt.arrayParam(ArrParam + 1) = TypeCorrespond(TBox_CondRegSetIfVal.Text)
                            ' TypeCorrespond classifies the typed value; for type "0" the text is
                            ' kept whole, for types "1" and "2" the two-character prefix is
                            ' stripped, and any other result leaves slot 2 empty.
                            Select Case Cnt.arrayParam(ArrParam + 1)
                                Case "0"
                                    Cnt.arrayParam(ArrParam + 2) = TBox_CondRegSetIfVal.Text
                                Case "1"
                                    Cnt.arrayParam(ArrParam + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
                                Case "2"
                                    Cnt.arrayParam(ArrParam + 2) = Mid(TBox_CondRegSetIfVal.Text, 3)
                            End Select
                            Cnt.arrayParam(ArrParam + 3) = CStr(Combo_CondRegSetOpera.SelectedIndex)

                            ' The second value is classified and stripped by the same rules, into
                            ' slots 4 and 5.
                            Cnt.arrayParam(ArrParam + 4) = TypeCorrespond(TBox_CondRegSetVal.Text)
                            Select Case Cnt.arrayParam(ArrParam + 4)
                                Case "0"
                                    Cnt.arrayParam(ArrParam + 5) = TBox_CondRegSetVal.Text
                                Case "1"
                                    Cnt.arrayParam(ArrParam + 5) = Mid(TBox_CondRegSetVal.Text, 3)
                                Case "2"
                                    Cnt.arrayParam(ArrParam + 5) = Mid(TBox_CondRegSetVal.Text, 3)
                            End Select

                            Cnt.arrayParam(ArrParam + 6) = REGCorrespond(TBox_CondRegSetReg.Text)
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_Label"
                            Cnt.arrayFunc(LineNum) = "Label 2"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = TBox_Label.Text
                            Cnt.arrayParam(ArrParam + 2) = ""
                            Cnt.arrayParam(ArrParam + 3) = ""
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            'Add tempbuffer

                            Dim tmp_lab As Label2Step = New Label2Step
                            ' The new label is also registered through Lab_Add with JumpStep 0.
                            tmp_lab.Label = TBox_Label.Text
                            tmp_lab.JumpStep = 0
                            Lab_Add(tmp_lab)


                        Case "Node_IntMath"
                            Cnt.arrayFunc(LineNum) = "IntMath 6"

                            ' Operator index 7 zeroes operand 1 and index 8 zeroes operand 2, so
                            ' only the operand the chosen operator reads is stored.
                            If Combo_IMathOperator.SelectedIndex = 7 Then
                                Cnt.arrayParam(ArrParam + 0) = 0
                                Cnt.arrayParam(ArrParam + 1) = 0
                            Else
                                Cnt.arrayParam(ArrParam + 0) = IROrNum(Combo_IMathOpd1.Text)
                                Cnt.arrayParam(ArrParam + 1) = IRCorrespond(Combo_IMathOpd1.Text)
                            End If
                            If Combo_IMathOperator.SelectedIndex = 8 Then
                                Cnt.arrayParam(ArrParam + 2) = 0
                                Cnt.arrayParam(ArrParam + 3) = 0
                            Else
                                Cnt.arrayParam(ArrParam + 2) = IROrNum(Combo_IMathOpd2.Text)
                                Cnt.arrayParam(ArrParam + 3) = IRCorrespond(Combo_IMathOpd2.Text)
                            End If
                            ' The stored operator code is the combo index plus one, so index 2 is
                            ' saved as "3".
                            Cnt.arrayParam(ArrParam + 4) = (Combo_IMathOperator.SelectedIndex + 1).ToString
                            Cnt.arrayParam(ArrParam + 5) = IRCorrespond(Combo_IMathResult.Text)
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_FloatMath"
                            Cnt.arrayFunc(LineNum) = "FloatMath 6"
                            Cnt.arrayParam(ArrParam + 0) = FROrNum(Combo_FMathOpd1.Text)
                            Cnt.arrayParam(ArrParam + 1) = FRCorrespond(Combo_FMathOpd1.Text)
                            ' Index 4 zeroes the second operand, as the inline comment marks it as
                            ' square root, which reads only operand 1.
                            If Combo_FMathOperator.SelectedIndex = 4 Then ' Is Sqrt Selected?
                                Cnt.arrayParam(ArrParam + 2) = 0
                                Cnt.arrayParam(ArrParam + 3) = 0
                            Else
                                Cnt.arrayParam(ArrParam + 2) = FROrNum(Combo_FMathOpd2.Text)
                                Cnt.arrayParam(ArrParam + 3) = FRCorrespond(Combo_FMathOpd2.Text)
                            End If
                            Cnt.arrayParam(ArrParam + 4) = (Combo_FMathOperator.SelectedIndex + 1).ToString
                            Cnt.arrayParam(ArrParam + 5) = FRCorrespond(Combo_FMathResult.Text)
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                        Case "Node_Conditional_Jump_Float"
                            Cnt.arrayFunc(LineNum) = "Conditional_Jump_Float 6"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = Mid(Combo_CondJpFloatReg.Text, 3)
                            Cnt.arrayParam(ArrParam + 2) = FROrNum(TBox_CondJpFloatVal.Text)
                            Cnt.arrayParam(ArrParam + 3) = FRCorrespond(TBox_CondJpFloatVal.Text)
                            Cnt.arrayParam(ArrParam + 4) = Combo_CondJpFloatOpera.SelectedIndex.ToString
                            Cnt.arrayParam(ArrParam + 5) = Combo_CondJpFloatLabel.Text
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            Cnt.TruePage(LineNum).JumpTO = Combo_CondJpFloatLabel.Text
                        Case "Node_GetSetRegister"
                            Cnt.arrayFunc(LineNum) = "GetSetRegister 3"
                            If RadioBt_GSRegGet.Checked Then 'GetRegister
                                If TBox_GSRegGetID.Text.Contains("0x") Then
                                    ' An ID containing "0x" is converted with H2D and cast to
                                    ' UInt32; other text is parsed with Val, so non-numeric text
                                    ' yields "0".
                                    Cnt.arrayParam(ArrParam + 0) = CType(H2D(TBox_GSRegGetID.Text), UInt32)
                                Else
                                    Cnt.arrayParam(ArrParam + 0) = Val(TBox_GSRegGetID.Text).ToString
                                End If

                                ' A target starting with "IR" stores the number after the prefix;
                                ' any other two-character prefix stores that number plus 32, so a
                                ' prefix followed by 3 gives "35".
                                If (Mid(TBox_GSRegGetToReg.Text, 1, 2) = "IR") Then
                                    Cnt.arrayParam(ArrParam + 1) = Mid(TBox_GSRegGetToReg.Text, 3)
                                Else : Cnt.arrayParam(ArrParam + 1) = (Val(Mid(TBox_GSRegGetToReg.Text, 3)) + 32).ToString
                                End If
                                ' Slot 2 distinguishes the two directions, "0" for get and "1" for
                                ' set; with neither radio button checked slots 0 to 2 stay empty.
                                Cnt.arrayParam(ArrParam + 2) = "0"
                            ElseIf RadioBt_GSRegSet.Checked Then 'SetRegister
                                If TBox_GSRegSetID.Text.Contains("0x") Then
                                    Cnt.arrayParam(ArrParam + 0) = CType(H2D(TBox_GSRegSetID.Text), UInt32)
                                Else
                                    Cnt.arrayParam(ArrParam + 0) = Val(TBox_GSRegSetID.Text).ToString
                                End If

                                If (Mid(TBox_GSRegSetToVal.Text, 1, 2) = "IR") Then
                                    Cnt.arrayParam(ArrParam + 1) = Mid(TBox_GSRegSetToVal.Text, 3)
                                Else : Cnt.arrayParam(ArrParam + 1) = (Val(Mid(TBox_GSRegSetToVal.Text, 3)) + 32).ToString
                                End If
                                Cnt.arrayParam(ArrParam + 2) = "1"
                            End If

                        Case "Node_DIn_Jump"
                            Cnt.arrayFunc(LineNum) = "DIn_Jump 4"
                            Cnt.arrayParam(ArrParam + 0) = "0"
                            Cnt.arrayParam(ArrParam + 1) = Cbo_IOJ_DINP.SelectedIndex.ToString
                            Cnt.arrayParam(ArrParam + 2) = Cbo_IOJ_HL.SelectedIndex.ToString
                            Cnt.arrayParam(ArrParam + 3) = Cbo_IOJ_Label.Text
                            Cnt.arrayParam(ArrParam + 4) = ""
                            Cnt.arrayParam(ArrParam + 5) = ""
                            Cnt.arrayParam(ArrParam + 6) = ""
                            Cnt.arrayParam(ArrParam + 7) = ""
                            Cnt.TruePage(LineNum).JumpTO = Cbo_IOJ_Label.Text

                        ' An unmatched function name writes nothing, so the inserted step keeps
                        ' the blank function text and parameters from the shift, yet it is still
                        ' counted and recorded for undo.
                        Case Else

                    End Select
                    ' The undo record describes one inserted step at LineNum in this tab; an
                    ' Insert restores nothing on undo, so every Back_ field is empty or False.
                    Dim tmp_operator As Operator_t = New Operator_t
                    tmp_operator.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
                    tmp_operator.PopN = 1
                    tmp_operator.ColumnL = LineNum
                    tmp_operator.Func = Cnt.arrayFunc(LineNum)
                    tmp_operator.Operate = "Insert"
                    tmp_operator.Back_Param1 = "" 'for undo
                    tmp_operator.Back_Param2 = "" 'for undo
                    tmp_operator.Back_Param3 = "" 'for undo
                    tmp_operator.Back_Param4 = "" 'for undo
                    tmp_operator.Back_Param5 = "" 'for undo
                    tmp_operator.Back_Param6 = "" 'for undo
                    tmp_operator.Back_Param7 = "" 'for undo
                    tmp_operator.Back_Param8 = "" 'for undo
                    ' The Forth_ fields copy the new step's eight parameters and jump label so a
                    ' redo can rebuild the step exactly.
                    tmp_operator.Forth_Param1 = Cnt.arrayParam(ArrParam + 0) 'for back copy
                    tmp_operator.Forth_Param2 = Cnt.arrayParam(ArrParam + 1) 'for back copy
                    tmp_operator.Forth_Param3 = Cnt.arrayParam(ArrParam + 2) 'for back copy
                    tmp_operator.Forth_Param4 = Cnt.arrayParam(ArrParam + 3) 'for back copy
                    tmp_operator.Forth_Param5 = Cnt.arrayParam(ArrParam + 4) 'for back copy
                    tmp_operator.Forth_Param6 = Cnt.arrayParam(ArrParam + 5) 'for back copy
                    tmp_operator.Forth_Param7 = Cnt.arrayParam(ArrParam + 6) 'for back copy
                    tmp_operator.Forth_Param8 = Cnt.arrayParam(ArrParam + 7) 'for back copy
                    tmp_operator.Back_JumpTo = "" 'for back copy
                    tmp_operator.Forth_JumpTo = Cnt.TruePage(LineNum).JumpTO 'for back copy
                    tmp_operator.Back_BreakPoint = False 'for back copy
                    tmp_operator.Forth_BreakPoint = False 'for back copy
                    ' Pushing onto Operate_Stack makes this insert the next action Undo reverses.
                    Operate_Stack.Push(tmp_operator)

                    'Active Undo Button 
                    If StripBtn_Undo.Enabled = False Then
                        StripBtn_Undo.Enabled = True
                    End If
                    ' Marks the script as changed so leaving asks to save.
                    askSaveFile = True
                    ' While connected, the edited script can be written to ROM, and Run and Step
                    ' are disabled.
                    If flag_ConnectStatus Then
                        ToolStripButtonEnabled(Me, tsbSaveToRom, True)  'If undo = enable when add function save to ROM active
                        ToolStripButtonEnabled(Me, tsbRun, False)
                        ToolStripButtonEnabled(Me, tsbStep, False)
                    End If

                    ' A new edit ends the chain of undone actions, so the redo stack is emptied
                    ' and its button disabled.
                    If (Forward_Stack.Count > 0) Then
                        Forward_Stack.Clear()
                        'Deactivate Forward button
                        StripBtn_CaclUndo.Enabled = False
                    End If

                    ' The list is rebuilt from the arrays rather than patched, and StepSize grows
                    ' first so the new last step is drawn too.
                    Cnt.FunctionText.Items.Clear()
                    Cnt.StepSize = Cnt.StepSize + 1
                    tmpBPOrgInx = 0
                    'redraw the steps with their breakpoints
                    For j = 0 To Cnt.StepSize - 1 Step 1
                        Dim tmpTVItem As ListViewItem
                        tmpTVItem = New ListViewItem
                        tmpTVItem.Text = ""
                        ' Steps whose function text is "Script_Exit 1" or "End 1" are drawn in
                        ' brown.
                        If (Cnt.arrayFunc(j) = "Script_Exit 1" Or Cnt.arrayFunc(j) = "End 1") Then tmpTVItem.ForeColor = System.Drawing.Color.Brown
                        ' Text_GenLineTxt builds the visible row text from the function string,
                        ' this page and the step index, so it reads the parameters set above.
                        MyLine = Text_GenLineTxt(Cnt.arrayFunc(j), Cnt, j)
                        tmpTVItem.SubItems.Add(MyLine)
                        'StateImageKey============================================
                        If (tmpBPOrgInx < tmpBPNUM) AndAlso (j = BPOrgFn(tmpBPOrgInx)) Then
                            ' Because BPOrgFn is sorted and holds post-shift indices, one pointer
                            ' walking forward is enough; with records {1, 5}, rows 1 and 5 get
                            ' state 1 and all others 0.
                            tmpTVItem.StateImageIndex = 1 '0 checked, '1 un-checked
                            tmpBPOrgInx = tmpBPOrgInx + 1
                        Else
                            tmpTVItem.StateImageIndex = 0
                        End If
                        Cnt.FunctionText.Items.Add(tmpTVItem)
                    Next
                    ' Selects the new step, which now sits at the originally selected index.
                    Cnt.FunctionText.Items.Item(LineNum).Selected = True

                    ' Scrolls so up to five rows below the new step show, capped at the last row:
                    ' at row 10 with 30 steps row 15 is shown, with 12 steps row 11.
                    If Cnt.StepSize - 1 > LineNum + 5 Then
                        Cnt.FunctionText.EnsureVisible(LineNum + 5)
                    Else
                        Cnt.FunctionText.EnsureVisible(Cnt.StepSize - 1)
                    End If

                    ' StepSize is at least one here after the increment, so the script is no
                    ' longer treated as blank.
                    If Cnt.StepSize > 0 Then
                        isBlankScript = False
                    End If
                    ' Stores the edited page back under the current tab index.
                    TabPage_List(TabControl_ScriptNumber.SelectedIndex) = Cnt
                End If
            End If
        Else
            Return
        End If

    End Sub


End Class
