' Handles editing of the script list on the Script form. InsertCheck checks the inputs for the
' chosen command before it is inserted. Delete2 removes the selected rows and records them for
' undo, and Undo and CancelUndo rebuild the list from the undo and redo stacks. Each tab's script
' lives in a ScriptTabPage in TabPage_List: arrayFunc holds one command per row, arrayParam holds
' eight slots per row (row i uses 8*i to 8*i+7), TruePage holds the jump target and breakpoint,
' and FunctionText is the list view that shows them. Edits are recorded as Operator_t entries
' holding before (Back_) and after (Forth_) values. Every rebuild clears the list view and then
' adds one item per step: the text comes from Text_GenLineTxt, state image 1 marks a breakpoint,
' and exit or end rows are drawn in brown.
Imports ComLib.Arguments
Imports ComLib.CommandLine


Imports System.Collections
Imports System.IO.Ports
Imports TabControlEx
Imports System.Threading.Thread

Imports ComLib.UserModes
Imports System.Math

Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Linq
Imports System.Object
Imports Framework.Controls

Partial Public Class Script : Inherits Form : Implements IActivate

#Region "Method"


    ''' <summary>
    ''' Returns True when the form fields for strFunctionSelected are complete enough to insert that
    ''' command. The first failed check shows a warning and returns False at once. Commands needing
    ''' no input pass unchanged, Node_DIn_Jump has an empty case and so also passes, and any name
    ''' not listed returns False with no warning.
    ''' </summary>
    Private Function InsertCheck() As Boolean
        Dim ret As Boolean = True
        Select Case strFunctionSelected
            Case "Node_PositionTracking"
                ret = True
            Case "Node_VelocityTracking"
                ret = True
            Case "Node_PositionLoopGain"
                ret = True
            Case "Node_VelocityLoopGain"
                ret = True
            Case "Node_CurrentLoopGain"
                ret = True
            Case "Node_PositionMove"
                ret = True
            Case "Node_VelocityMove"
                ret = True
            Case "Node_DirectVelocity"
                ret = True
            Case "Node_CurrentMove"
                ret = True
            Case "Node_WaitMoveDone"
                ret = True
            Case "Node_WaitPosition"
                ret = True
            Case "Node_WaitDelayTime"
                ret = True
            Case "Node_PositionLimit"
                ret = True
            Case "Node_VelocityLimit"
                ret = True
            Case "Node_CurrentLimit"
                ret = True
            Case "Node_MotorOn"
                ret = True
            Case "Node_Home"
                ' Homing needs a method picked in the combo box; empty text blocks insertion.
                If ComboBox_HomeMethod.Text = "" Then
                    ShowWarning(Me, "Select a homing method !", True, "Warning")
                    ret = False
                    Return ret
                End If
            Case "Node_DirectPosition"
                ret = True
            Case "Node_MotorOff"
                ret = True
            Case "Node_DirectTorque"
                ret = True
            Case "Node_DirectVoltage"
                ret = True
            Case "Node_Unconditional_Jump"
                ' The label-count check runs before the target check, so an empty Label_List gets
                ' the more specific message.
                If Label_List.Count = 0 Then
                    ShowWarning(Me, "There is no label can be jumped target." & vbCrLf & _
                                "Should add a target label first", True, "Warning")
                    ret = False
                    Return ret
                End If
                If Combo_UncJLabel.Text = "" Then
                    ShowWarning(Me, "Jump to a null label !", True, "Warning")
                    ret = False
                    Return ret
                End If

            Case "Node_ForLoop_Jump"
                ' For the for-loop jump only the label count is checked here.
                If Label_List.Count = 0 Then
                    ShowWarning(Me, "There is no label can be jumped target." & vbCrLf & _
                                "Should add a target label first", True, "Warning")
                    ret = False
                    Return ret
                End If

            Case "Node_Conditional_Jump_Int"
                ' When Check_IntJump returns False, no warning is shown by this case itself.
                If Check_IntJump() = False Then
                    ret = False
                    Return ret
                End If
                If Combo_CondJumpOpera.Text = "" Then
                    ShowWarning(Me, "Operator is blank.", True, "Warning")
                    ret = False
                    Return ret
                End If
            Case "Node_IfRegisterSet"

                ' All three register boxes go through Check_RegTxt; the last argument is True only
                ' for TBox_CondRegSetIfVal.
                If Check_RegTxt(TBox_CondRegSetIf, True, True, False) = False Then
                    ret = False
                    Return ret
                End If
                If Check_RegTxt(TBox_CondRegSetIfVal, True, True, True) = False Then
                    ret = False
                    Return ret
                End If
                If Check_RegTxt(TBox_CondRegSetReg, True, True, False) = False Then
                    ret = False
                    Return ret
                End If
                Dim temp As String = ""
                ' A destination starting with "IR" is rejected if its text holds a decimal point
                ' anywhere, so "IR3" passes but "IR3.5" does not.
                temp = Mid(TBox_CondRegSetReg.Text, 1, 2)
                If temp = "IR" Then
                    If InStr(TBox_CondRegSetReg.Text, ".") > 0 Then
                        ShowWarning(Me, "IR Register only can set Integer number.", True, "Warning")
                        ret = False
                        Return ret
                    End If
                End If

                If Combo_CondRegSetOpera.Text = "" Then
                    ShowWarning(Me, "Operator is blank.", True, "Warning")
                    ret = False
                    Return ret
                End If

            Case "Node_Label"
                ' The blank test comes first, so Check_LabelIndependent never sees empty text.
                If TBox_Label.Text = "" Then
                    ShowWarning(Me, "Label can't be blank !", True, "Warning")
                    ret = False
                    Return ret
                End If
                If Check_LabelIndependent() = False Then
                    ret = False
                    Return ret
                End If

            Case "Node_IntMath"
                ' The result register is checked with the last flag False and both operands with
                ' True; the operator must also be chosen.
                If Check_IntRegCombo(Combo_IMathResult, "Result", True, False) = False Then
                    ret = False
                    Return ret
                End If
                If Check_IntRegCombo(Combo_IMathOpd1, "Operand1", True, True) = False Then
                    ret = False
                    Return ret
                End If
                If Check_IntRegCombo(Combo_IMathOpd2, "Operand2", True, True) = False Then
                    ret = False
                    Return ret
                End If
                If Combo_IMathOperator.Text = "" Then
                    ShowWarning(Me, "Int math Operator is blank.", True, "Warning")
                    ret = False
                    Return ret
                End If
                ' Check_DivideByZero returns True to block insertion, the opposite sense of the
                ' other checks.
                If Check_DivideByZero(Combo_IMathOperator.Text, Combo_IMathOpd2.Text) Then
                    ret = False
                    Return ret
                End If

            Case "Node_FloatMath"
                ' Same sequence as integer math, using the float register checks.
                If Check_FloatRegCombo(Combo_FMathResult, "Result", True, False) = False Then
                    ret = False
                    Return ret
                End If
                If Check_FloatRegCombo(Combo_FMathOpd1, "Operand1", True, True) = False Then
                    ret = False
                    Return ret
                End If
                If Check_FloatRegCombo(Combo_FMathOpd2, "Operand2", True, True) = False Then
                    ret = False
                    Return ret
                End If
                If Combo_FMathOperator.Text = "" Then
                    ShowWarning(Me, "Float math Operator is blank.", True, "Warning")
                    ret = False
                    Return ret
                End If
                If Check_DivideByZero(Combo_FMathOperator.Text, Combo_FMathOpd2.Text) Then
                    ret = False
                    Return ret
                End If

            Case "Node_Conditional_Jump_Float"
                If Check_FloatJump() = False Then
                    ret = False
                    Return ret
                End If
                If Combo_CondJpFloatOpera.Text = "" Then
                    ShowWarning(Me, "Operator is blank.", True, "Warning")
                    ret = False
                    Return ret
                End If
            Case "Node_GetSetRegister"
                ' Get and Set are checked separately on their own boxes; with neither option
                ' checked, this case passes.
                If RadioBt_GSRegGet.Checked = True Then
                    If Check_GetAuthority(TBox_GSRegGetID, TBox_GSRegGetToReg) = False Then
                        ret = False
                        Return ret
                    End If
                End If
                If RadioBt_GSRegSet.Checked = True Then
                    If Check_SetAuthority(TBox_GSRegSetID, TBox_GSRegSetToVal) = False Then
                        ret = False
                        Return ret
                    End If
                End If

            Case "Node_DIn_Jump"


            Case Else
                ret = False
        End Select

        Return ret
    End Function

#End Region

#Region "Delete Function"

    Private Sub StripButton_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_Delete.Click
        Delete2()
    End Sub


    ''' <summary>
    ''' Removes all selected rows of the current tab in one step. Each removed row is saved as a
    ''' "Delete" record, kept rows are packed toward the top, the freed tail is blanked, the records
    ''' go onto Operate_Stack, breakpoint icons are remapped to the new row numbers, and the list
    ''' view is rebuilt. Nothing happens if Check_LabelDel returns False or no row is selected.
    ''' </summary>
    Private Sub Delete2()


        Dim ScriptTP As New ScriptTabPage
        Dim LviTemp As Integer
        Dim Loopi As Integer
        Dim strLine As String
        Dim PopNL As Integer
        Dim i As Integer
        Dim arrayBPLocal(7) As Integer '每一行指令的breakpoint name
        Dim arrayBPActiveLocal(7) As Integer '確定有真正的breakpoint
        Dim arrayBPActivePosition(7) As Integer '每一行指令的breakpoint position
        Dim intRegisterIDLocal0 As Integer
        Dim intRegisterIDLocal1 As Integer
        Dim intRegisterIDLocal2 As Integer
        Dim stackOP_Temp As New Stack(Of Operator_t)

        ' This check runs before anything changes, so a refused delete leaves arrays, stacks and
        ' list untouched.
        If Check_LabelDel() = False Then Exit Sub
        ScriptTP = TabPage_List(TabControl_ScriptNumber.SelectedIndex)

        PopNL = ScriptTP.FunctionText.SelectedItems.Count

        If PopNL > 0 Then

            Dim tmp As Operator_t
            Dim m As Integer

            Dim nTemp As Integer = 0

            ' i holds the next selected row to remove, LviTemp keeps the first one for scrolling,
            ' and m is the next write slot for kept rows.
            i = ScriptTP.FunctionText.SelectedIndices(nTemp)  '找到第一個compare column
            LviTemp = i
            m = 0

            ' A single pass both records and compacts, relying on SelectedIndices ascending like
            ' Loopi. Example: with 6 rows and rows 1 and 3 selected, rows 0, 2, 4 and 5 land in
            ' slots 0 to 3 and m ends at 4.
            For Loopi = 0 To ScriptTP.FunctionText.Items.Count - 1
                If Loopi = i Then    '判別指令數是否與加入的備份指令數相同
                    tmp = Nothing
                    tmp.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
                    ' Every record carries PopN, the number of rows removed together, and
                    ' SptSelectIndex, the tab they came from.
                    tmp.PopN = PopNL

                    tmp.ColumnL = i
                    tmp.Func = ScriptTP.arrayFunc(i)
                    tmp.Operate = "Delete"
                    ' Back_ fields keep the row as it was; the Forth_ fields below stay empty
                    ' because a deleted row has no after state.
                    tmp.Back_Param1 = ScriptTP.arrayParam(8 * i + 0)
                    tmp.Back_Param2 = ScriptTP.arrayParam(8 * i + 1)
                    tmp.Back_Param3 = ScriptTP.arrayParam(8 * i + 2)
                    tmp.Back_Param4 = ScriptTP.arrayParam(8 * i + 3)
                    tmp.Back_Param5 = ScriptTP.arrayParam(8 * i + 4)
                    tmp.Back_Param6 = ScriptTP.arrayParam(8 * i + 5)
                    tmp.Back_Param7 = ScriptTP.arrayParam(8 * i + 6)
                    tmp.Back_Param8 = ScriptTP.arrayParam(8 * i + 7)
                    tmp.Forth_Param1 = ""
                    tmp.Forth_Param2 = ""
                    tmp.Forth_Param3 = ""
                    tmp.Forth_Param4 = ""
                    tmp.Forth_Param5 = ""
                    tmp.Forth_Param6 = ""
                    tmp.Forth_Param7 = ""
                    tmp.Forth_Param8 = ""
                    tmp.Back_JumpTo = ScriptTP.TruePage(i).JumpTO
                    tmp.Forth_JumpTo = ""

                    If ScriptTP.TruePage(i).BreakPoint = True Then
                        tmp.Back_BreakPoint = True

                    Else
                        tmp.Back_BreakPoint = False
                    End If

                    tmp.Forth_BreakPoint = False
                    stackOP_Temp.Push(tmp)

                    ' After the last selected row, i points at a row already passed, so no later
                    ' Loopi matches and the remaining rows are all copied.
                    If nTemp = PopNL - 1 Then
                        Continue For
                    Else

                        nTemp += 1
                        i = ScriptTP.FunctionText.SelectedIndices(nTemp)

                    End If


                Else

                    ' Kept row Loopi moves down to slot m; since m never exceeds Loopi, each
                    ' source is read before it can be overwritten.
                    ScriptTP.arrayFunc(m) = ScriptTP.arrayFunc(Loopi)
                    ScriptTP.TruePage(m).JumpTO = ScriptTP.TruePage(Loopi).JumpTO
                    ScriptTP.TruePage(m).BreakPoint = ScriptTP.TruePage(Loopi).BreakPoint

                    ScriptTP.arrayParam(8 * m + 0) = ScriptTP.arrayParam(8 * Loopi + 0)
                    ScriptTP.arrayParam(8 * m + 1) = ScriptTP.arrayParam(8 * Loopi + 1)
                    ScriptTP.arrayParam(8 * m + 2) = ScriptTP.arrayParam(8 * Loopi + 2)
                    ScriptTP.arrayParam(8 * m + 3) = ScriptTP.arrayParam(8 * Loopi + 3)
                    ScriptTP.arrayParam(8 * m + 4) = ScriptTP.arrayParam(8 * Loopi + 4)
                    ScriptTP.arrayParam(8 * m + 5) = ScriptTP.arrayParam(8 * Loopi + 5)
                    ScriptTP.arrayParam(8 * m + 6) = ScriptTP.arrayParam(8 * Loopi + 6)
                    ScriptTP.arrayParam(8 * m + 7) = ScriptTP.arrayParam(8 * Loopi + 7)

                    m += 1

                End If
            Next

            ' Slots from m up to the old count now hold stale copies or deleted rows, so they are
            ' blanked. Example: 6 rows with 2 deleted clears slots 4 and 5.
            For Loopi = m To ScriptTP.FunctionText.Items.Count - 1 '把不要指令所越出的指令清空

                ScriptTP.arrayFunc(Loopi) = ""
                ScriptTP.TruePage(Loopi).JumpTO = ""
                ScriptTP.TruePage(Loopi).BreakPoint = False

                ScriptTP.arrayParam(8 * Loopi + 0) = ""
                ScriptTP.arrayParam(8 * Loopi + 1) = ""
                ScriptTP.arrayParam(8 * Loopi + 2) = ""
                ScriptTP.arrayParam(8 * Loopi + 3) = ""
                ScriptTP.arrayParam(8 * Loopi + 4) = ""
                ScriptTP.arrayParam(8 * Loopi + 5) = ""
                ScriptTP.arrayParam(8 * Loopi + 6) = ""
                ScriptTP.arrayParam(8 * Loopi + 7) = ""

            Next

            ' Popping reverses the order, so the lowest removed row ends on top of Operate_Stack.
            ' Example: rows 1 and 3 push 3 first, then 1.
            For Loopi = 1 To PopNL
                Operate_Stack.Push(stackOP_Temp.Pop())
            Next

            If StripBtn_Undo.Enabled = False Then
                StripBtn_Undo.Enabled = True
            End If

            askSaveFile = True

            ' When connected, Save to ROM is turned on and Run and Step are turned off after the
            ' edit.
            If flag_ConnectStatus = True Then
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbRun, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStep, False)
            End If

            ' A new edit drops every redo record and disables the redo button.
            If Forward_Stack.Count > 0 Then
                Forward_Stack.Clear()
                StripBtn_CaclUndo.Enabled = False
            End If

            For Loopi = 0 To 6
                arrayBPLocal(Loopi) = 0
                arrayBPActiveLocal(Loopi) = 0
                arrayBPActivePosition(Loopi) = 0
            Next

            ' Local0 is the next breakpoint slot, Local1 counts selected rows seen so far, and
            ' Local2 counts breakpoints found.
            intRegisterIDLocal0 = 0
            intRegisterIDLocal1 = 0
            intRegisterIDLocal2 = 0

            '// Find the Number of Breakpoint

            For Loopi = 0 To ScriptTP.FunctionText.Items.Count - 1


                ' The scan reads the list view before it is cleared, so Selected and
                ' StateImageIndex still describe the old rows; Local1 includes the current row.
                If ScriptTP.FunctionText.Items(Loopi).Selected = True Then intRegisterIDLocal1 += 1

                ' Breakpoints on deleted rows are dropped. A kept breakpoint's new row is its old
                ' row minus the deleted rows above it. Example: with rows 2 and 5 deleted, a
                ' breakpoint at row 1 stays 1 with position BPNONACTIVE, row 4 becomes 3, and row
                ' 7 becomes 5. The arrays hold eight entries.
                If ScriptTP.FunctionText.Items(Loopi).StateImageIndex = 1 And ScriptTP.FunctionText.Items(Loopi).Selected = False Then
                    '// Breakpoint found! 

                    arrayBPLocal(intRegisterIDLocal0) = StepConvert2BP(TabControl_ScriptNumber.SelectedIndex, Loopi) '//Convert Step into Breakpoint
                    If intRegisterIDLocal1 = 0 Then
                        arrayBPActivePosition(intRegisterIDLocal0) = BPNONACTIVE
                        arrayBPActiveLocal(intRegisterIDLocal0) = Loopi
                    ElseIf intRegisterIDLocal1 = PopNL Then
                        arrayBPActivePosition(intRegisterIDLocal0) = arrayBPLocal(intRegisterIDLocal0) - PopNL
                        arrayBPActiveLocal(intRegisterIDLocal0) = Loopi - PopNL
                    ElseIf intRegisterIDLocal1 < PopNL Then
                        arrayBPActivePosition(intRegisterIDLocal0) = arrayBPLocal(intRegisterIDLocal0) - intRegisterIDLocal1
                        arrayBPActiveLocal(intRegisterIDLocal0) = Loopi - intRegisterIDLocal1
                    End If
                    intRegisterIDLocal0 = intRegisterIDLocal0 + 1
                    intRegisterIDLocal2 = intRegisterIDLocal2 + 1  '//Number of breakpoints found
                End If
            Next

            ' StepSize drops by the number of rows removed, and the rebuild below covers only the
            ' compacted rows.
            ScriptTP.FunctionText.Items.Clear()
            ScriptTP.StepSize = ScriptTP.StepSize - PopNL

            intRegisterIDLocal0 = 0

            For Loopi = 0 To ScriptTP.StepSize - 1

                Dim lvi As New ListViewItem
                lvi.Text = ""

                If ScriptTP.arrayFunc(Loopi) = "Script_Exit 1" Or ScriptTP.arrayFunc(Loopi) = "End 1" Then
                    lvi.ForeColor = Color.Brown
                End If

                ' The display text comes from Text_GenLineTxt, given the command, the page and the
                ' row.
                strLine = Text_GenLineTxt(ScriptTP.arrayFunc(Loopi), ScriptTP, Loopi)  '查function table
                lvi.SubItems.Add(strLine)

                ' Saved breakpoint rows are in ascending order, so one cursor walks them while the
                ' rows are rebuilt. The cursor stops at the number of breakpoints found, so unused
                ' slots are never read.
                If intRegisterIDLocal0 < intRegisterIDLocal2 AndAlso Loopi = arrayBPActiveLocal(intRegisterIDLocal0) Then
                    lvi.StateImageIndex = 1
                    intRegisterIDLocal0 = intRegisterIDLocal0 + 1
                Else
                    lvi.StateImageIndex = 0
                End If

                ScriptTP.FunctionText.Items.Add(lvi)

            Next

            ' Keeps five rows past the first deleted row in view when that row exists. Example:
            ' deleting at row 10 with 30 rows left shows row 15. Otherwise it shows the last row,
            ' or marks the script blank when no rows remain; isBlankScript is not reset to False
            ' here.
            If ScriptTP.StepSize > LviTemp + 5 Then
                ScriptTP.FunctionText.EnsureVisible(LviTemp + 5)
            Else
                If ScriptTP.StepSize = 0 Then
                    isBlankScript = True
                Else
                    ScriptTP.FunctionText.EnsureVisible(ScriptTP.StepSize - 1)
                End If
            End If

            ' Stores the updated page back into the entry for the selected tab.
            TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTP

        End If

    End Sub

    Private Sub StripBtn_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_Undo.Click

        Undo()

    End Sub


    ''' <summary>
    ''' Reverts the latest recorded operation. The top record of Operate_Stack chooses the tab,
    ''' GetUndoData supplies the page to show, and the list view is rebuilt from that page's arrays.
    ''' Exits quietly when there are no tabs or no records.
    ''' </summary>
    Private Sub Undo()


        If TabPage_List Is Nothing Then Exit Sub
        Dim ScriptTP As New ScriptTabPage
        Dim tmp As New Operator_t
        If Operate_Stack.Count = 0 Then Exit Sub

        ' tmp is read before GetUndoData runs, so the later Modify checks use this record whatever
        ' that call does to the stack.
        tmp = Operate_Stack.Peek

        ' Switching tabs first makes the visible tab and the TabPage_List index both point at the
        ' record's tab.
        TabControl_ScriptNumber.SelectedIndex = tmp.SptSelectIndex
        ScriptTP = TabPage_List(TabControl_ScriptNumber.SelectedIndex)

        Dim Loopi As Integer
        Dim strLine As String
        Dim LviTemp As Integer

        ' The first selected row, or 0 when none is selected, anchors the scroll after the
        ' rebuild.
        If ScriptTP.FunctionText.SelectedItems.Count > 0 Then
            LviTemp = ScriptTP.FunctionText.SelectedIndices(0)
        Else
            LviTemp = 0
        End If

        ScriptTP.FunctionText.Items.Clear()

        ScriptTP = GetUndoData(ScriptTP)

        askSaveFile = True

        For Loopi = 0 To ScriptTP.StepSize - 1
            Dim lvi As New ListViewItem
            lvi.Text = ""

            If ScriptTP.arrayFunc(Loopi) = "Script_Exit 1" Or ScriptTP.arrayFunc(Loopi) = "End 1" Then
                lvi.ForeColor = Color.Brown
            End If

            ' Breakpoint icons come from the TruePage flags here, not from the old list items as
            ' in Delete2.
            If ScriptTP.TruePage(Loopi).BreakPoint = True Then
                lvi.StateImageIndex = 1
            Else
                lvi.StateImageIndex = 0
            End If

            strLine = Text_GenLineTxt(ScriptTP.arrayFunc(Loopi), ScriptTP, Loopi)  '查function table

            lvi.SubItems.Add(strLine)

            ScriptTP.FunctionText.Items.Add(lvi)   '加入
        Next

        ' After undoing a Modify, the edited row ColumnL is selected again.
        If tmp.Operate = "Modify" Then
            ScriptTP.FunctionText.Items(tmp.ColumnL).Selected = True
        End If

        ' The test uses StepSize - 1, so row LviTemp+5 is only scrolled to when at least one row
        ' lies beyond it; otherwise the last row is shown.
        If ScriptTP.StepSize - 1 > LviTemp + 5 Then
            ScriptTP.FunctionText.EnsureVisible(LviTemp + 5)

        Else
            If ScriptTP.StepSize > 0 Then
                ScriptTP.FunctionText.EnsureVisible(ScriptTP.StepSize - 1)
            End If
        End If

        ' Unlike Delete2, this sets isBlankScript both ways.
        If ScriptTP.StepSize = 0 Then
            isBlankScript = True
        Else
            isBlankScript = False
        End If


        TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTP

        If tmp.Operate = "Modify" Then
            ' For an edited "Label 2" row, JLabel_ChangeTxt gets the edited text (Forth_Param2)
            ' and then the original (Back_Param2), reversing the rename after the page has been
            ' stored.
            If tmp.Func = "Label 2" Then
                JLabel_ChangeTxt(tmp.Forth_Param2, tmp.Back_Param2)

            End If
        End If

    End Sub

    Private Sub StripBtn_CaclUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_CaclUndo.Click
        CancelUndo()
    End Sub

    ''' <summary>
    ''' Redo counterpart of Undo: the same steps, driven by the top of Forward_Stack and
    ''' GetCancleUndoData.
    ''' </summary>
    Private Sub CancelUndo()
        Dim ScriptTP As New ScriptTabPage
        Dim tmp As New Operator_t

        If Forward_Stack.Count = 0 Then Exit Sub
        tmp = Forward_Stack.Peek

        TabControl_ScriptNumber.SelectedIndex = tmp.SptSelectIndex
        ScriptTP = TabPage_List(TabControl_ScriptNumber.SelectedIndex)

        Dim Loopi As Integer
        Dim strLine As String
        Dim LviTemp As Integer

        If ScriptTP.FunctionText.SelectedItems.Count > 0 Then
            LviTemp = ScriptTP.FunctionText.SelectedIndices(0)
        Else
            LviTemp = 0
        End If

        ScriptTP.FunctionText.Items.Clear()

        ScriptTP = GetCancleUndoData(ScriptTP)

        askSaveFile = True

        For Loopi = 0 To ScriptTP.StepSize - 1
            Dim lvi As New ListViewItem
            lvi.Text = ""

            If ScriptTP.arrayFunc(Loopi) = "Script_Exit 1" Or ScriptTP.arrayFunc(Loopi) = "End 1" Then
                lvi.ForeColor = Color.Brown
            End If

            If ScriptTP.TruePage(Loopi).BreakPoint = True Then
                lvi.StateImageIndex = 1
            Else
                lvi.StateImageIndex = 0
            End If

            strLine = Text_GenLineTxt(ScriptTP.arrayFunc(Loopi), ScriptTP, Loopi)  '查function table

            lvi.SubItems.Add(strLine)

            ScriptTP.FunctionText.Items.Add(lvi)
        Next

        If tmp.Operate = "Modify" Then
            ScriptTP.FunctionText.Items(tmp.ColumnL).Selected = True
        End If


        If ScriptTP.StepSize - 1 > LviTemp + 5 Then
            ScriptTP.FunctionText.EnsureVisible(LviTemp + 5)
        Else
            If ScriptTP.StepSize > 0 Then
                ScriptTP.FunctionText.EnsureVisible(ScriptTP.StepSize - 1)
            End If
        End If

        If ScriptTP.StepSize = 0 Then
            isBlankScript = True
        Else
            isBlankScript = False
        End If


        TabPage_List(TabControl_ScriptNumber.SelectedIndex) = ScriptTP
        ' The label arguments are the reverse of Undo, original text then edited text, so the
        ' rename is applied again.
        If tmp.Operate = "Modify" Then
            If tmp.Func = "Label 2" Then
                JLabel_ChangeTxt(tmp.Back_Param2, tmp.Forth_Param2)
            End If
        End If

    End Sub

#End Region


End Class
