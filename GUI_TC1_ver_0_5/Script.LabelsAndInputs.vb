' Keeps the script editor's jump-label list in step with the label combo boxes and with every
' script step that names a label, and wires the step-parameter input controls to checking, commit
' and restore handlers. Label changes go through Lab_Remove and Lab_Add, which update Label_List
' and seven combo boxes together, because Lab_Remove finds the list index from one combo's
' position. Input controls follow a cycle: key presses record the text with RecordString,
' TextChanged handlers pass each control's allowed input and range to RegValCfm, and the control's
' back colour then decides whether Enter commits through TBOX_Save or calls RestoreString. Leaving
' a control ends the cycle with ClearString. Other handlers write the script fault action through
' agent and export the current script's step text to a file.
Imports System.IO
Imports ComLib.Modules.LECtrl
Imports ComLib
Imports ComLib.ModBusDef
Imports ComLib.RS232Agent
Imports System.ComponentModel

Partial Public Class Script
    Inherits Form

#Region "Object Variables"
#End Region

    ''' <summary>
    ''' Renames label First to Second everywhere. The list entry is replaced, then every step of
    ''' every script page is scanned. A "Label 2" step that holds First in its name slot is renamed,
    ''' and any other step whose TruePage jump target is First is retargeted. In both cases the
    ''' step's display text is rebuilt. Each step owns a block of 8 entries in arrayParam, starting
    ''' at 8 * step index.
    ''' </summary>
    Private Function JLabel_ChangeTxt(First As String, Second As String) As Boolean
        Dim TabPageTmp As ScriptTabPage
        Dim LabelTmp As Label2Step = New Label2Step
        '---------------Change The Jump Label text In The list------------

        'array change
        LabelTmp.JumpStep = 0
        ' JumpStep is set to 0 rather than copied from the old entry.
        LabelTmp.Label = Second

        'List change            
        Lab_Remove(First)
        ' Lab_Add appends, so after a rename the label sits at the end of Label_List and of every
        ' label combo, not at its old position.
        Lab_Add(LabelTmp)

        'All script change()
        Dim arrTmp() As String
        Dim i As Integer, ProgLines As Integer
        For i = 0 To TabPage_List.Count - 1
            TabPageTmp = TabPage_List(i)
            ' Only steps below StepSize are scanned, so array entries past that count are left
            ' unchanged.
            ProgLines = TabPageTmp.StepSize

            For j As Integer = 0 To ProgLines - 1
                ' A label step keeps its name in the second slot of its 8-entry block. For step j
                ' = 2 that is arrayParam(17).
                If TabPageTmp.arrayFunc(j) = "Label 2" And TabPageTmp.arrayParam(8 * j + 1) = First Then
                    TabPageTmp.arrayParam(8 * j + 1) = Second
                    ' The list view's second column shows the text built from the parameters, so
                    ' it must be regenerated after a parameter changes.
                    Dim strTmp As String = Text_GenLineTxt(TabPageTmp.arrayFunc(j), TabPageTmp, j)
                    TabPageTmp.FunctionText.Items(j).SubItems(1).Text = strTmp
                ElseIf TabPageTmp.TruePage(j).JumpTO = First Then
                    TabPageTmp.TruePage(j).JumpTO = Second
                    ' The second word of the function name gives the 1-based slot that holds the
                    ' jump target. For a name whose second word is "3" at step j = 4, the index is
                    ' 8 * 4 + 3 - 1 = 34. The name must contain a space, or arrTmp(1) is out of
                    ' range.
                    arrTmp = Split(TabPageTmp.arrayFunc(j), " ")
                    TabPageTmp.arrayParam(CInt(8 * j + Val(arrTmp(1)) - 1)) = Second
                    Dim strTmp As String = Text_GenLineTxt(TabPageTmp.arrayFunc(j), TabPageTmp, j)
                    TabPageTmp.FunctionText.Items(j).SubItems(1).Text = strTmp
                End If

            Next
            ' The updated page is assigned back to the list. If ScriptTabPage is a value type, the
            ' list indexer returns a copy, and the change is kept only through this assignment.
            TabPage_List(i) = TabPageTmp

        Next

        Return True 'The function works at all times!!!

    End Function

    'Check the Lable can't be delete,if being used in "Jump to" function.
    Private Function Check_LabelDel() As Boolean
        ' With no labels defined, no selected step can be a referenced label, so deletion is
        ' allowed at once.
        If Label_List.Count = 0 Then
            Return True
        End If
        Dim Allow As Boolean = True
        Dim TestCnt As Integer = 0
        Dim LabelTmp As Label2Step = New Label2Step
        ' Only steps selected in the currently shown script tab are candidates for deletion.
        ' References to them are searched across all pages.
        Dim ScriptTmp As ScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        Dim SZ As Integer = ScriptTmp.FunctionText.SelectedItems.Count
        Dim PgTmp As ScriptTabPage = New ScriptTabPage
        Dim LabelStr As String = ""
        Dim strMsg As String = ""
        'Find what label to be deleted then if it is being used by the Jump to function,Warn the user.
        For i As Integer = 0 To SZ - 1
            If ScriptTmp.arrayFunc(ScriptTmp.FunctionText.SelectedIndices(i)) = "Label 2" Then

                ' The label name is read from the second slot of the selected step's 8-entry
                ' block, as in JLabel_ChangeTxt.
                LabelStr = ScriptTmp.arrayParam((ScriptTmp.FunctionText.SelectedIndices(i) * 8) + 1)
                For j As Integer = 0 To Label_List.Count - 1
                    LabelTmp = Label_List(j)
                    ' A label step is checked only when its name is in Label_List. If a name
                    ' appears there twice, its references are reported once for each entry.
                    If LabelStr = LabelTmp.Label Then
                        ' The count restarts for each label. The first reference line then names
                        ' the label, for example "#L1#is the target label of Script1 Step:3", and
                        ' later lines give only the page and step.
                        TestCnt = 0
                        For k As Integer = 0 To TabPage_List.Count - 1
                            PgTmp = TabPage_List(k)
                            For m As Integer = 0 To PgTmp.StepSize - 1
                                If LabelStr = PgTmp.TruePage(m).JumpTO Then
                                    'No need to remove the same line.
                                    If PgTmp.FunctionText.Items(m).Selected Then
                                        ' The Selected flag is read from the list view of the page
                                        ' being scanned. A referencing step that is itself
                                        ' selected is skipped, because it is deleted in the same
                                        ' operation.
                                        Continue For
                                    End If
                                    If TestCnt = 0 Then
                                        ' Step numbers in the message are 1-based, so index m is
                                        ' shown as m + 1.
                                        strMsg &= "#" & LabelStr & "#" & "is the target label of " & PgTmp.Page.Text & " Step:" & (m + 1).ToString & vbCrLf
                                    Else
                                        strMsg &= PgTmp.Page.Text & " Step:" & (m + 1).ToString & vbCrLf
                                    End If
                                    TestCnt = TestCnt + 1
                                    Allow = False
                                End If
                            Next
                        Next
                    End If
                Next
            End If
        Next
        ' All collected references are shown in one warning, not one message each.
        If Not Allow Then
            ModuleCrossThreads.ShowWarning(Me, strMsg, True, "Warning")
        End If
        ' Labels are removed only when no blocking reference was found, so a refused deletion
        ' leaves Label_List and the combos untouched. The caller receives Allow to decide whether
        ' to delete the steps.
        If Allow Then
            For i As Integer = 0 To SZ - 1
                Dim CellNum As Integer = ScriptTmp.FunctionText.SelectedIndices(i)
                If ScriptTmp.arrayFunc(CellNum) = "Label 2" Then
                    Dim LabelTOREMOVE As String = ScriptTmp.arrayParam(8 * CellNum + 1)
                    Lab_Remove(LabelTOREMOVE)
                End If
            Next
        End If
        Return Allow
    End Function

    'Reset all of combobox's content.
    Private Sub Lab_Clear()
        ' Label_List is cleared together with the combos so their positions stay aligned, which
        ' Lab_Remove relies on.
        Label_List.Clear()
        Combo_WMDLabel.Items.Clear()
        Combo_WPJLab.Items.Clear()
        Combo_UncJLabel.Items.Clear()
        Combo_ForJLabel.Items.Clear()
        Combo_CondJumpLabel.Items.Clear()
        Combo_CondJpFloatLabel.Items.Clear()
        Cbo_IOJ_Label.Items.Clear()
    End Sub

    ''' <summary>
    ''' Removes one label from Label_List and from all seven combos. FindStringExact matches the
    ''' first item regardless of case. It returns -1 when Str is absent, and RemoveAt(-1) then
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Sub Lab_Remove(ByVal Str As String)
        ' The Label_List index comes from Combo_UncJLabel's position. This holds only while the
        ' list and that combo share the same order. It must run before the next line, which shifts
        ' that combo's indexes.
        Label_List.RemoveAt(Combo_UncJLabel.FindStringExact(Str))
        Combo_UncJLabel.Items.RemoveAt(Combo_UncJLabel.FindStringExact(Str))
        Combo_ForJLabel.Items.RemoveAt(Combo_ForJLabel.FindStringExact(Str))
        Combo_CondJumpLabel.Items.RemoveAt(Combo_CondJumpLabel.FindStringExact(Str))
        Combo_CondJpFloatLabel.Items.RemoveAt(Combo_CondJpFloatLabel.FindStringExact(Str))
        Cbo_IOJ_Label.Items.RemoveAt(Cbo_IOJ_Label.FindStringExact(Str))
        Combo_WMDLabel.Items.RemoveAt(Combo_WMDLabel.FindStringExact(Str))
        Combo_WPJLab.Items.RemoveAt(Combo_WPJLab.FindStringExact(Str))
    End Sub

    ''' <summary>
    ''' Appends the label to the end of Label_List and of each combo, which keeps all of them in the
    ''' same order for Lab_Remove.
    ''' </summary>
    Sub Lab_Add(ByVal LItem As Label2Step)
        Label_List.Add(LItem)
        Combo_UncJLabel.Items.Add(LItem.Label)
        Combo_ForJLabel.Items.Add(LItem.Label)
        Combo_CondJumpLabel.Items.Add(LItem.Label)
        Combo_CondJpFloatLabel.Items.Add(LItem.Label)
        Cbo_IOJ_Label.Items.Add(LItem.Label)
        Combo_WMDLabel.Items.Add(LItem.Label)
        Combo_WPJLab.Items.Add(LItem.Label)
    End Sub

    ''' <summary>
    ''' Overload that builds the entry from a name, with JumpStep 0.
    ''' </summary>
    Sub Lab_Add(ByVal Str As String)
        Dim LTmp As Label2Step
        LTmp.JumpStep = 0
        LTmp.Label = Str
        Lab_Add(LTmp)
    End Sub

    ''' <summary>
    ''' Returns how many steps are selected in the current script tab, or 0 when no script page
    ''' exists. The Enter handlers use it to skip TBOX_Save when nothing is selected.
    ''' </summary>
    Private Function HowMamySelItem() As Integer
        Dim SelCnt As Integer = 0
        If TabPage_List.Count = 0 Then
            Return SelCnt
        Else
            SelCnt = TabPage_List(TabControl_ScriptNumber.SelectedIndex).FunctionText.SelectedItems.Count
            Return SelCnt
        End If
    End Function

    ''' <summary>
    ''' Shared Enter handling for the parameter boxes. The text is recorded on every key press. On
    ''' Enter, a DeepSkyBlue control is saved into the selected steps and its record cleared, and a
    ''' Red control gets its recorded text back. Any other colour does nothing on Enter.
    ''' </summary>
    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBox_PositionFollowTime.KeyPress, TBox_PositionFollowWdw.KeyPress,
        TBox_PositionTrackTime.KeyPress, TBox_PositionTrackWdw.KeyPress, TBox_VelocityTrackTime.KeyPress, TBox_VelocityWdw.KeyPress,
        TBox_PosLoopKp.KeyPress, TBox_VelLoopVi.KeyPress, TBox_VelLoopVp.KeyPress, TBox_CurrLoopCi.KeyPress, TBox_CurrLoopCp.KeyPress,
        TBox_PModeDeceleration.KeyPress, TBox_PModeAcceleration.KeyPress, TBox_PModeVelocity.KeyPress, TBox_Position.KeyPress,
        TBox_VModeDeceleration.KeyPress, TBox_VModeAcceleration.KeyPress, TBox_VModeVelocity.KeyPress, TBox_DirectVelocity.KeyPress,
        TBox_CurrentRamp.KeyPress, TBox_Current.KeyPress, TBox_WaitTime.KeyPress, TBox_PosLimitMin.KeyPress, TBox_PosLimitMax.KeyPress,
        TBox_VelocityLimit.KeyPress, TBox_CurrCntLimit.KeyPress, TBox_CurrI2TLimit.KeyPress, TBox_CurrPeakLimit.KeyPress,
        TBox_HomeDelayTime.KeyPress, TBox_HomeCurrentLimit.KeyPress, TBox_HomeOffset.KeyPress, TBox_HomeAccDec.KeyPress,
        TBox_HomeSlowVel.KeyPress, TBox_HomeFastVel.KeyPress, TBox_DirPosition.KeyPress, TBox_DirTorqIq.KeyPress, TBox_DirVoltVq.KeyPress,
        TBox_DirVoltVd.KeyPress, TBox_ForLoopCntN.KeyPress, Combo_CondJumpReg.KeyPress, TBox_CondJumpVal.KeyPress,
        TBox_CondRegSetReg.KeyPress, TBox_CondRegSetIf.KeyPress, TBox_CondRegSetVal.KeyPress, TBox_CondRegSetIfVal.KeyPress,
        TBox_Label.KeyPress, Combo_IMathResult.KeyPress, Combo_IMathOpd2.KeyPress, Combo_IMathOpd1.KeyPress, Combo_FMathResult.KeyPress,
        Combo_FMathOpd2.KeyPress, Combo_FMathOpd1.KeyPress, Combo_CondJpFloatReg.KeyPress, TBox_CondJpFloatVal.KeyPress,
        TBox_GSRegSetToVal.KeyPress, TBox_GSRegGetToReg.KeyPress, TBox_VelLoopFFAccGain.KeyPress, TBox_VelLoopFFVelGain.KeyPress
        ' Ctrl is typed Object, so BackColor is late-bound and works for both TextBox and
        ' ComboBox. A sender of another type leaves Ctrl as Nothing.
        Dim Ctrl As Object = Nothing
        If TypeOf sender Is TextBox Then
            Ctrl = CType(sender, TextBox)
        ElseIf TypeOf sender Is ComboBox Then
            Ctrl = CType(sender, ComboBox)
        End If
        Module_Script_TextLimit.RecordString(Ctrl)
        If e.KeyChar = ChrW(13) Then
            If CType(Ctrl.BackColor, Color) = Color.DeepSkyBlue Then
                Dim SelCnt As Integer = HowMamySelItem()
                If SelCnt > 0 Then TBOX_Save()
                Module_Script_TextLimit.ClearString(Ctrl)
            ElseIf CType(Ctrl.BackColor, Color) = Color.Red Then
                Module_Script_TextLimit.RestoreString(Ctrl)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Enter cycle as txt_KeyPress, for the set-ID TextBox only.
    ''' </summary>
    Private Sub TBox_GSRegSetID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBox_GSRegSetID.KeyPress
        Dim Ctrl As Object = CType(sender, TextBox)
        Module_Script_TextLimit.RecordString(Ctrl)
        If e.KeyChar = ChrW(13) Then
            If CType(Ctrl.BackColor, Color) = Color.DeepSkyBlue Then
                Dim SelCnt As Integer = HowMamySelItem()
                If SelCnt > 0 Then TBOX_Save()
                Module_Script_TextLimit.ClearString(Ctrl)
            ElseIf CType(Ctrl.BackColor, Color) = Color.Red Then
                Module_Script_TextLimit.RestoreString(Ctrl)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Enter cycle as txt_KeyPress, for the get-ID TextBox only.
    ''' </summary>
    Private Sub TBox_GSRegGetID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBox_GSRegGetID.KeyPress
        Dim Ctrl As Object = CType(sender, TextBox)
        Module_Script_TextLimit.RecordString(Ctrl)
        If e.KeyChar = ChrW(13) Then
            If CType(Ctrl.BackColor, Color) = Color.DeepSkyBlue Then
                Dim SelCnt As Integer = HowMamySelItem()
                If SelCnt > 0 Then TBOX_Save()
                Module_Script_TextLimit.ClearString(Ctrl)
            ElseIf CType(Ctrl.BackColor, Color) = Color.Red Then
                Module_Script_TextLimit.RestoreString(Ctrl)
            End If
        End If
    End Sub

    Private Sub TextChanged_Num(sender As Object, e As EventArgs) Handles TBox_PositionFollowTime.TextChanged, TBox_PositionFollowWdw.TextChanged,
        TBox_PositionTrackTime.TextChanged, TBox_PositionTrackWdw.TextChanged, TBox_VelocityTrackTime.TextChanged,
        TBox_VelocityWdw.TextChanged, TBox_WaitTime.TextChanged, TBox_HomeDelayTime.TextChanged, TBox_ForLoopCntN.TextChanged
        ' The range is 0 to Integer.MaxValue, so these fields accept only non-negative values.
        Module_Script_TextLimit.RegValCfm(sender, True, False, False, False, False, False, 0, Integer.MaxValue)
    End Sub

    Private Sub TxtChanged_Num_Dot(sender As Object, e As EventArgs) Handles TBox_CurrI2TLimit.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, False, False, True, False, False, Nothing, Nothing)
    End Sub

    Private Sub TextChanged_Minus_Num_IR(sender As Object, e As EventArgs) Handles TBox_CondJumpVal.TextChanged, Combo_IMathOpd2.TextChanged,
        Combo_IMathOpd1.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, False, True, False, Nothing, Nothing)
    End Sub

    Private Sub TextChange_IR(sender As Object, e As EventArgs) Handles Combo_CondJumpReg.TextChanged, Combo_IMathResult.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, False, True, False, False, False, False, Nothing, Nothing)
    End Sub

    Private Sub TextChange_FR(sender As Object, e As EventArgs) Handles Combo_FMathResult.TextChanged, Combo_CondJpFloatReg.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, False, False, True, False, False, False, Nothing, Nothing)
    End Sub

    Private Sub TextChanged_Num_IR_RF_DOT_Minus(sender As Object, e As EventArgs) Handles TBox_CondRegSetVal.TextChanged, TBox_CondRegSetIfVal.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, True, True, True, True, False, Nothing, Nothing)
    End Sub

    Private Sub TextChange_IR_FR(sender As Object, e As EventArgs) Handles TBox_CondRegSetReg.TextChanged, TBox_CondRegSetIf.TextChanged,
        TBox_GSRegSetToVal.TextChanged, TBox_GSRegGetToReg.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, False, True, True, False, False, False, Nothing, Nothing)
    End Sub

    Private Sub TextChanged_Minus_Num_FR_DOT(sender As Object, e As EventArgs) Handles TBox_DirVoltVq.TextChanged, TBox_DirVoltVd.TextChanged,
        Combo_FMathOpd2.TextChanged, Combo_FMathOpd1.TextChanged, TBox_CondJpFloatVal.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, False, True, True, True, False, Nothing, Nothing)
    End Sub

    Private Sub TextChanged_Num_HEX(sender As Object, e As EventArgs) Handles TBox_GSRegSetID.TextChanged, TBox_GSRegGetID.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, False, False, False, False, True, Nothing, Nothing)
    End Sub

    Private Sub Velocity_TxtChanged(sender As Object, e As EventArgs) Handles TBox_PModeVelocity.TextChanged, TBox_HomeSlowVel.TextChanged,
        TBox_HomeFastVel.TextChanged
        ' The upper bound Velapp * Cnt2Unit_V is computed on every text change, so it follows the
        ' current values of both fields.
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, True, False, False, 0, Velapp * Cnt2Unit_V)
    End Sub

    Private Sub Velocity_Limit(sender As Object, e As EventArgs) Handles TBox_VelocityLimit.TextChanged
        ' The bound scales the largest 32-bit unsigned value, 4294967295, and subtracts 1 after
        ' scaling. With Cnt2Unit_V = 0.5 it is 2147483646.5.
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, True, False, False, 0, 4294967295 * Cnt2Unit_V - 1)
    End Sub

    Private Sub Velocity_PlusMinus(sender As Object, e As EventArgs) Handles TBox_VModeVelocity.TextChanged, TBox_DirectVelocity.TextChanged
        ' The range is symmetric. With Velapp = 1000 and Cnt2Unit_V = 0.1, values from -100 to 100
        ' pass.
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, True, True, False, -Velapp * Cnt2Unit_V, Velapp * Cnt2Unit_V)
    End Sub

    Private Sub Position_TxtChanged(sender As Object, e As EventArgs) Handles TBox_Position.TextChanged, TBox_PosLimitMin.TextChanged,
        TBox_PosLimitMax.TextChanged, TBox_HomeOffset.TextChanged, TBox_DirPosition.TextChanged
        ' Both ends of the range scale PosLim_Min and PosLim_Max by Cnt2Unit_P at each change.
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, True, True, False, PosLim_Min * Cnt2Unit_P, PosLim_Max * Cnt2Unit_P)
    End Sub

    Private Sub Acceleration_TxtChanged(sender As Object, e As EventArgs) Handles TBox_PModeDeceleration.TextChanged, TBox_PModeAcceleration.TextChanged,
        TBox_VModeDeceleration.TextChanged, TBox_VModeAcceleration.TextChanged, TBox_HomeAccDec.TextChanged
        ' The range runs from 0 up to QckStopDec scaled by Cnt2Unit_A.
        Module_Script_TextLimit.RegValCfm(sender, True, True, False, True, False, False, 0, QckStopDec * Cnt2Unit_A)
    End Sub

    Private Sub TxtChanged_Num_FR_Dot(sender As Object, e As EventArgs) Handles TBox_PosLoopKp.TextChanged, TBox_VelLoopVi.TextChanged,
        TBox_VelLoopVp.TextChanged, TBox_CurrLoopCi.TextChanged, TBox_CurrLoopCp.TextChanged, TBox_VelLoopFFAccGain.TextChanged,
        TBox_VelLoopFFVelGain.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, False, True, True, False, False, Nothing, Nothing)
    End Sub

    Private Sub TxtChanged_TBox_CurrentRamp(sender As Object, e As EventArgs) Handles TBox_CurrentRamp.TextChanged
        Module_Script_TextLimit.RegValCfm(sender, True, False, True, False, False, False, Nothing, Nothing)
    End Sub

    Private Sub Current_TxtChanged(sende As Object, e As EventArgs) Handles TBox_Current.TextChanged, TBox_CurrCntLimit.TextChanged,
        TBox_CurrPeakLimit.TextChanged, TBox_DirTorqIq.TextChanged
        ' The range is plus or minus CurPeak * mATOA, evaluated at each change.
        Module_Script_TextLimit.RegValCfm(sende, True, False, True, True, True, False, -1 * CurPeak * mATOA, CurPeak * mATOA)
    End Sub

    Private Sub Current_PerceTxtChanged(sender As Object, e As EventArgs) Handles TBox_HomeCurrentLimit.TextChanged
        ' This box is bounded from 0 to 100.
        Module_Script_TextLimit.RegValCfm(sender, True, False, True, True, True, False, 0, 100)
    End Sub

    ''' <summary>
    ''' The label box sets its colour here instead of through RegValCfm. An empty name or one
    ''' containing a space turns Red, and anything else turns DeepSkyBlue. That colour then decides
    ''' the Enter handling in txt_KeyPress.
    ''' </summary>
    Private Sub Label_TxtChahged(send As Object, e As EventArgs) Handles TBox_Label.TextChanged
        If send.Text = "" Then
            send.backcolor = Color.Red
        ElseIf send.Text.Contains(" ") Then
            send.backcolor = Color.Red
        Else
            send.backcolor = Color.DeepSkyBlue
        End If
    End Sub

    Private Sub Combo_SelectionChangedCommitred(sender As Object, e As EventArgs) Handles Combo_WMDLabel.SelectionChangeCommitted,
        Combo_WPJLab.SelectionChangeCommitted, ComboBox_WaitPosMoreLess.SelectionChangeCommitted, ComboBox_MotorOn.SelectionChangeCommitted,
        ComboBox_HomeMethod.SelectionChangeCommitted, Combo_UncJLabel.SelectionChangeCommitted, Combo_ForJLabel.SelectionChangeCommitted,
        Combo_CondJumpLabel.SelectionChangeCommitted, Combo_CondJumpOpera.SelectionChangeCommitted, Combo_CondRegSetOpera.SelectionChangeCommitted,
        Combo_IMathResult.SelectionChangeCommitted, Combo_IMathOpd2.SelectionChangeCommitted, Combo_IMathOperator.SelectionChangeCommitted,
        Combo_IMathOpd1.SelectionChangeCommitted, Combo_FMathResult.SelectionChangeCommitted, Combo_FMathOpd2.SelectionChangeCommitted,
        Combo_FMathOperator.SelectionChangeCommitted, Combo_FMathOpd1.SelectionChangeCommitted, Combo_CondJpFloatLabel.SelectionChangeCommitted,
        Combo_CondJpFloatOpera.SelectionChangeCommitted, Cbo_IOJ_HL.SelectionChangeCommitted, Cbo_IOJ_DINP.SelectionChangeCommitted,
        Cbo_IOJ_Label.SelectionChangeCommitted
        ' A committed combo choice saves at once, without the selected-step check used by the
        ' Enter path.
        TBOX_Save()
    End Sub

    Private Sub ChkBox_Click(sender As Object, e As EventArgs) Handles ChkBox_WaitForPosition.Click, ChkBox_WaitForVelocity.Click, ChkBox_WaitHome.Click
        TBOX_Save()
    End Sub

    Private Sub ChkBox_WaitPosTimeOut_Click(sender As Object, e As EventArgs) Handles ChkBox_WaitPosTimeOut.Click
        Dim ChkBox As CheckBox = CType(sender, CheckBox)
        Dim IsChecked As Boolean = ChkBox.Checked
        Label_WaitPosTOut.Enabled = IsChecked
        Label_WaitPosTOutUnit.Enabled = IsChecked
        ' The labels follow the check state on every click, but a save happens only while
        ' TabControl1 shows tab index 10.
        If TabControl1.SelectedIndex = 10 Then TBOX_Save()
    End Sub

    Private Sub RadioBt_Click(sender As Object, e As EventArgs) Handles RadioBt_Relative.Click, RadioBt_Absolute.Click
        TBOX_Save()
    End Sub

    Private Sub TBox_SptName_Leave(sender As Object, e As EventArgs) Handles TBox_SptName.Leave
        ' Renaming updates both the visible tab header and the stored page's Page.Text, then
        ' writes the page back to the list.
        Dim PageTmp As ScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        TabControl_ScriptNumber.TabPages(TabControl_ScriptNumber.SelectedIndex).Text = TBox_SptName.Text
        PageTmp.Page.Text = TBox_SptName.Text
        TabPage_List(TabControl_ScriptNumber.SelectedIndex) = PageTmp
    End Sub

    Private Sub TBox_Leave(sender As Object, e As EventArgs) Handles TBox_PositionFollowTime.Leave, TBox_PositionFollowWdw.Leave,
        TBox_PositionTrackTime.Leave, TBox_PositionTrackWdw.Leave, TBox_VelocityTrackTime.Leave, TBox_VelocityWdw.Leave,
        TBox_PosLoopKp.Leave, TBox_VelLoopVi.Leave, TBox_VelLoopVp.Leave, TBox_CurrLoopCi.Leave, TBox_CurrLoopCp.Leave,
        TBox_PModeDeceleration.Leave, TBox_PModeAcceleration.Leave, TBox_PModeVelocity.Leave, TBox_Position.Leave,
        TBox_VModeDeceleration.Leave, TBox_VModeAcceleration.Leave, TBox_VModeVelocity.Leave, TBox_DirectVelocity.Leave,
        TBox_CurrentRamp.Leave, TBox_Current.Leave, TBox_WaitTime.Leave, TBox_PosLimitMin.Leave, TBox_PosLimitMax.Leave,
        TBox_VelocityLimit.Leave, TBox_CurrCntLimit.Leave, TBox_CurrI2TLimit.Leave, TBox_CurrPeakLimit.Leave,
        TBox_HomeDelayTime.Leave, TBox_HomeCurrentLimit.Leave, TBox_HomeOffset.Leave, TBox_HomeAccDec.Leave,
        TBox_HomeSlowVel.Leave, TBox_HomeFastVel.Leave, TBox_DirPosition.Leave, TBox_DirTorqIq.Leave, TBox_DirVoltVq.Leave,
        TBox_DirVoltVd.Leave, TBox_ForLoopCntN.Leave, Combo_CondJumpReg.Leave, TBox_CondJumpVal.Leave,
        TBox_CondRegSetReg.Leave, TBox_CondRegSetIf.Leave, TBox_CondRegSetVal.Leave, TBox_CondRegSetIfVal.Leave,
        TBox_Label.Leave, Combo_IMathResult.Leave, Combo_IMathOpd2.Leave, Combo_IMathOpd1.Leave, Combo_FMathResult.Leave,
        Combo_FMathOpd2.Leave, Combo_FMathOpd1.Leave, Combo_CondJpFloatReg.Leave, TBox_CondJpFloatVal.Leave,
        TBox_GSRegSetToVal.Leave, TBox_GSRegGetToReg.Leave, TBox_VelLoopFFAccGain.Leave, TBox_VelLoopFFVelGain.Leave
        Dim Ctrl As Object = Nothing
        If TypeOf sender Is TextBox Then
            Ctrl = CType(sender, TextBox)
        ElseIf TypeOf sender Is ComboBox Then
            Ctrl = CType(sender, ComboBox)
        End If
        ' Any colour other than White leads to RestoreString, so an edit that was not committed
        ' with Enter is also passed to it, valid or not. The recorded text is then cleared.
        If CType(Ctrl.BackColor, Color) <> Color.White Then Module_Script_TextLimit.RestoreString(Ctrl)
        Module_Script_TextLimit.ClearString(Ctrl)
    End Sub

    Private Sub KeyDwn_Event(sender As Object, e As KeyEventArgs) Handles TBox_PositionFollowTime.KeyDown, TBox_PositionFollowWdw.KeyDown,
        TBox_PositionTrackTime.KeyDown, TBox_PositionTrackWdw.KeyDown, TBox_VelocityTrackTime.KeyDown, TBox_VelocityWdw.KeyDown,
        TBox_PosLoopKp.KeyDown, TBox_VelLoopVi.KeyDown, TBox_VelLoopVp.KeyDown, TBox_CurrLoopCi.KeyDown, TBox_CurrLoopCp.KeyDown,
        TBox_PModeDeceleration.KeyDown, TBox_PModeAcceleration.KeyDown, TBox_PModeVelocity.KeyDown, TBox_Position.KeyDown,
        TBox_VModeDeceleration.KeyDown, TBox_VModeAcceleration.KeyDown, TBox_VModeVelocity.KeyDown, TBox_DirectVelocity.KeyDown,
        TBox_CurrentRamp.KeyDown, TBox_Current.KeyDown, TBox_WaitTime.KeyDown, TBox_PosLimitMin.KeyDown, TBox_PosLimitMax.KeyDown,
        TBox_VelocityLimit.KeyDown, TBox_CurrCntLimit.KeyDown, TBox_CurrI2TLimit.KeyDown, TBox_CurrPeakLimit.KeyDown,
        TBox_HomeDelayTime.KeyDown, TBox_HomeCurrentLimit.KeyDown, TBox_HomeOffset.KeyDown, TBox_HomeAccDec.KeyDown,
        TBox_HomeSlowVel.KeyDown, TBox_HomeFastVel.KeyDown, TBox_DirPosition.KeyDown, TBox_DirTorqIq.KeyDown, TBox_DirVoltVq.KeyDown,
        TBox_DirVoltVd.KeyDown, TBox_ForLoopCntN.KeyDown, Combo_CondJumpReg.KeyDown, TBox_CondJumpVal.KeyDown,
        TBox_CondRegSetReg.KeyDown, TBox_CondRegSetIf.KeyDown, TBox_CondRegSetVal.KeyDown, TBox_CondRegSetIfVal.KeyDown,
        TBox_Label.KeyDown, Combo_IMathResult.KeyDown, Combo_IMathOpd2.KeyDown, Combo_IMathOpd1.KeyDown, Combo_FMathResult.KeyDown,
        Combo_FMathOpd2.KeyDown, Combo_FMathOpd1.KeyDown, Combo_CondJpFloatReg.KeyDown, TBox_CondJpFloatVal.KeyDown,
        TBox_GSRegSetToVal.KeyDown, TBox_GSRegSetID.KeyDown, TBox_GSRegGetToReg.KeyDown, TBox_GSRegGetID.KeyDown,
        TBox_VelLoopFFAccGain.KeyDown, TBox_VelLoopFFVelGain.KeyDown
        ' Delete produces no KeyPress in WinForms, so the text is recorded here before Delete
        ' changes it.
        If e.KeyValue = Keys.Delete Then Module_Script_TextLimit.RecordString(sender)
    End Sub

    Private Sub TBox_GSRegGetID_Leave(sender As Object, e As EventArgs) Handles TBox_GSRegGetID.Leave
        Dim Ctrl As Object = Nothing
        Ctrl = CType(sender, TextBox)
        ' Same leave handling as TBox_Leave, for the get-ID box.
        If CType(Ctrl.BackColor, Color) <> Color.White Then Module_Script_TextLimit.RestoreString(Ctrl)
        Module_Script_TextLimit.ClearString(Ctrl)
    End Sub

    Private Sub TBox_GSRegSetID_Leave(sender As Object, e As EventArgs) Handles TBox_GSRegSetID.Leave
        Dim Ctrl As Object = Nothing
        Ctrl = CType(sender, TextBox)
        ' Same leave handling as TBox_Leave, for the set-ID box.
        If CType(Ctrl.BackColor, Color) <> Color.White Then Module_Script_TextLimit.RestoreString(Ctrl)
        Module_Script_TextLimit.ClearString(Ctrl)
    End Sub

    Private Sub RadioBt_GSRegGet_CheckedChanged(sender As Object, e As EventArgs) Handles RadioBt_GSRegGet.CheckedChanged
        Dim RadioBt As RadioButton = CType(sender, RadioButton)
        ' Enables the get-register inputs and labels only while this radio button is checked.
        Dim IsChecked As Boolean = RadioBt.Checked
        Label_GSRegGID.Enabled = IsChecked
        Label_GSRegSaveTo.Enabled = IsChecked
        Label_GSRegRegister.Enabled = IsChecked
        TBox_GSRegGetID.Enabled = IsChecked
        TBox_GSRegGetToReg.Enabled = IsChecked
    End Sub

    Private Sub RadioBt_GSRegSet_CheckedChanged(sender As Object, e As EventArgs) Handles RadioBt_GSRegSet.CheckedChanged
        Dim RadioBt As RadioButton = CType(sender, RadioButton)
        ' Enables the set-register inputs and labels only while this radio button is checked.
        Dim IsChecked As Boolean = RadioBt.Checked
        Label_GSRegSID.Enabled = IsChecked
        Label_GSRegEq.Enabled = IsChecked
        Label_GSRegSetVal.Enabled = IsChecked
        TBox_GSRegSetID.Enabled = IsChecked
        TBox_GSRegSetToVal.Enabled = IsChecked
    End Sub

    Private Sub radiobt_FaultIgnore_Click(sender As Object, e As EventArgs) Handles RadioBt_FaultIgnore.CheckedChanged
        ' CheckedChanged fires on both the checked and the unchecked button. The Checked test
        ' makes only the newly selected option write ScriptFaultAction, here with value 1.
        If RadioBt_FaultIgnore.Checked Then agent.Write(ODList.ScriptFaultAction, 1, False)
    End Sub

    Private Sub radiobt_ExitScript_Click(sender As Object, e As EventArgs) Handles RadioBt_ExitScript.CheckedChanged
        ' Writes BPNONACTIVE as the fault action when this option becomes checked.
        If RadioBt_ExitScript.Checked Then agent.Write(ODList.ScriptFaultAction, BPNONACTIVE, False)
    End Sub

    Private Sub RadioBt_FaultPause_CheckedChanged(sender As Object, e As EventArgs) Handles RadioBt_FaultPause.CheckedChanged
        ' Writes 2 as the fault action when this option becomes checked.
        If RadioBt_FaultPause.Checked Then agent.Write(ODList.ScriptFaultAction, 2, False)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        sfdPanelText.Filter = "txt files (*.txt)|*.txt"
        sfdPanelText.Title = "Save Panel Program text"
        ' Only prepares and shows the dialog. The file is written in the FileOk handler.
        sfdPanelText.ShowDialog(Me)
    End Sub

    Private Sub sfdPenelText_FileOk(sender As Object, e As CancelEventArgs) Handles sfdPanelText.FileOk
        Dim LineTxt As String
        Dim PageTmp As ScriptTabPage
        Dim FileName As String = ""
        FileName = sfdPanelText.FileName
        ' The False argument overwrites any existing file instead of appending to it.
        lnkfileWriter = New StreamWriter(FileName, False)
        Try
            PageTmp = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
            ' Writes the displayed text of each step of the current script, one line per step.
            For i As Integer = 0 To PageTmp.StepSize - 1
                LineTxt = PageTmp.FunctionText.Items(i).SubItems(1).Text
                lnkfileWriter.WriteLine(LineTxt)
            Next
        Finally
            ' Finally closes the writer even if reading a step throws, so the file handle is
            ' released.
            lnkfileWriter.Close()
        End Try
    End Sub

End Class
