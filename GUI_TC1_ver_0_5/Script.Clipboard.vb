' Handles clipboard editing of the step list in the active script tab, plus refreshing the tab
' when another is selected. Copy snapshots the selected steps into the single slot Paste_List(0).
' Paste2 inserts that snapshot before the one selected step, pushing the later steps down. It also
' pushes undo records and rebuilds the list view with breakpoints kept on their shifted rows. All
' of these routines work on TabPage_List at TabControl_ScriptNumber.SelectedIndex, so that index
' must point at a valid entry. Cut always runs Copy before Delete2, because Delete2 removes the
' very rows Copy reads.
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "TabControol Script"

    '-------Begin Copy, Paste, Cut funtions----------
    Private Sub ListView_Step_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView_Step.KeyDown
        ' Every shortcut is ignored while the step editing toolbar is disabled, so keyboard edits
        ' follow the same enablement as the toolbar buttons.
        If ToolStrip_StepEdit.Enabled = False Then Exit Sub
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Delete
                Call Delete2()
            Case System.Windows.Forms.Keys.A
                If e.Control = True Then
                    Dim singleTP As New ScriptTabPage

                    singleTP = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
                    ' Ctrl+A marks every row of the active tab's list view as selected, so a
                    ' following Copy or Delete2 acts on the whole script.
                    For Each item As ListViewItem In singleTP.FunctionText.Items
                        item.Selected = True
                    Next
                    TabPage_List(TabControl_ScriptNumber.SelectedIndex) = singleTP
                End If
            Case System.Windows.Forms.Keys.C
                If e.Control = True Then
                    Call Copy()
                End If
            Case System.Windows.Forms.Keys.X
                If e.Control = True Then
                    ' Copy must come before Delete2: once Delete2 runs, the selection that Copy
                    ' reads is gone.
                    Call Copy()
                    Call Delete2()
                End If
            Case System.Windows.Forms.Keys.V
                If e.Control = True Then
                    Call Paste2()
                End If
            Case System.Windows.Forms.Keys.Z
                ' Ctrl+Z and Ctrl+Y step back and forth through the undo history that Paste2 feeds
                ' through Operate_Stack and Forward_Stack.
                If e.Control = True Then Call Undo()
            Case System.Windows.Forms.Keys.Y
                If e.Control = True Then Call CancelUndo()


        End Select
    End Sub

    ''' <summary>
    ''' Each step owns eight parameter strings, so step k occupies Param or arrayParam slots 8*k
    ''' through 8*k+7; all copying below keeps that layout.
    ''' </summary>
    Private Sub Copy()
        Dim singletab As New ScriptTabPage
        Dim singlePaste As New PasteItem
        singletab = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        singlePaste = Paste_List(0)
        Dim numberOfSelectedItems As Integer = singletab.FunctionText.SelectedItems.Count
        If numberOfSelectedItems < 1 Then Exit Sub
        Dim nLabel2 As Integer = 0
        Dim index1 As Integer
        Dim Param_Index As Integer
        ' Rows whose function is "Label 2" are counted so they can be left out; if every selected
        ' row is one, the method returns and the previous clipboard stays intact.
        For n As Integer = 0 To numberOfSelectedItems - 1
            index1 = singletab.FunctionText.SelectedIndices(n)
            If singletab.arrayFunc(index1) = "Label 2" Then nLabel2 += 1
        Next
        If numberOfSelectedItems = nLabel2 Then Exit Sub

        ' Clears the entries from the previous copy, slots 0 to NumItem-1.
        For ii As Integer = 0 To singlePaste.NumItem - 1
            singlePaste.Func(ii) = ""
            singlePaste.JumpTo(ii) = ""
            singlePaste.Param(8 * ii + 0) = ""
            singlePaste.Param(8 * ii + 1) = ""
            singlePaste.Param(8 * ii + 2) = ""
            singlePaste.Param(8 * ii + 3) = ""
            singlePaste.Param(8 * ii + 4) = ""
            singlePaste.Param(8 * ii + 5) = ""
            singlePaste.Param(8 * ii + 6) = ""
            singlePaste.Param(8 * ii + 7) = ""
        Next
        ' Also clears slots beyond NumItem that still hold text, stopping at the first slot whose
        ' Func is Nothing; index 255 caps the loop at 256 steps.
        For ii As Integer = singlePaste.NumItem To 255
            If IsNothing(singlePaste.Func(ii)) = True Then Exit For
            singlePaste.Func(ii) = ""
            singlePaste.JumpTo(ii) = ""
            singlePaste.Param(8 * ii + 0) = ""
            singlePaste.Param(8 * ii + 1) = ""
            singlePaste.Param(8 * ii + 2) = ""
            singlePaste.Param(8 * ii + 3) = ""
            singlePaste.Param(8 * ii + 4) = ""
            singlePaste.Param(8 * ii + 5) = ""
            singlePaste.Param(8 * ii + 6) = ""
            singlePaste.Param(8 * ii + 7) = ""
        Next
        ' Both branches end in the same state, CanPaste True and NumItem equal to the non-label
        ' count. The Else branch first wipes the old entries again and resets CanPaste and NumItem
        ' before refilling.
        If singlePaste.CanPaste = False Then
            Param_Index = 0
            ' Param_Index packs kept rows contiguously: if rows 2, 3 and 5 are selected and row 3
            ' is "Label 2", clipboard slots 0 and 1 receive rows 2 and 5, and NumItem becomes 3 -
            ' 1 = 2.
            For n As Integer = 0 To numberOfSelectedItems - 1
                index1 = singletab.FunctionText.SelectedIndices(n)
                If singletab.arrayFunc(index1) <> "Label 2" Then
                    singlePaste.Func(Param_Index) = singletab.arrayFunc(index1)
                    singlePaste.JumpTo(Param_Index) = singletab.TruePage(index1).JumpTO
                    singlePaste.Param(8 * Param_Index + 0) = singletab.arrayParam(8 * index1 + 0)
                    singlePaste.Param(8 * Param_Index + 1) = singletab.arrayParam(8 * index1 + 1)
                    singlePaste.Param(8 * Param_Index + 2) = singletab.arrayParam(8 * index1 + 2)
                    singlePaste.Param(8 * Param_Index + 3) = singletab.arrayParam(8 * index1 + 3)
                    singlePaste.Param(8 * Param_Index + 4) = singletab.arrayParam(8 * index1 + 4)
                    singlePaste.Param(8 * Param_Index + 5) = singletab.arrayParam(8 * index1 + 5)
                    singlePaste.Param(8 * Param_Index + 6) = singletab.arrayParam(8 * index1 + 6)
                    singlePaste.Param(8 * Param_Index + 7) = singletab.arrayParam(8 * index1 + 7)
                    Param_Index += 1
                End If
            Next
            singlePaste.CanPaste = True
            singlePaste.NumItem = numberOfSelectedItems - nLabel2
        Else
            For ii As Integer = 0 To singlePaste.NumItem - 1
                singlePaste.Func(ii) = ""
                singlePaste.JumpTo(ii) = ""
                singlePaste.Param(8 * ii + 0) = ""
                singlePaste.Param(8 * ii + 1) = ""
                singlePaste.Param(8 * ii + 2) = ""
                singlePaste.Param(8 * ii + 3) = ""
                singlePaste.Param(8 * ii + 4) = ""
                singlePaste.Param(8 * ii + 5) = ""
                singlePaste.Param(8 * ii + 6) = ""
                singlePaste.Param(8 * ii + 7) = ""
            Next
            singlePaste.CanPaste = False
            singlePaste.NumItem = 0
            Param_Index = 0
            For n As Integer = 0 To numberOfSelectedItems - 1
                index1 = singletab.FunctionText.SelectedIndices(n)
                If singletab.arrayFunc(index1) <> "Label 2" Then
                    singlePaste.Func(Param_Index) = singletab.arrayFunc(index1)
                    singlePaste.JumpTo(Param_Index) = singletab.TruePage(index1).JumpTO
                    singlePaste.Param(8 * Param_Index + 0) = singletab.arrayParam(8 * index1 + 0)
                    singlePaste.Param(8 * Param_Index + 1) = singletab.arrayParam(8 * index1 + 1)
                    singlePaste.Param(8 * Param_Index + 2) = singletab.arrayParam(8 * index1 + 2)
                    singlePaste.Param(8 * Param_Index + 3) = singletab.arrayParam(8 * index1 + 3)
                    singlePaste.Param(8 * Param_Index + 4) = singletab.arrayParam(8 * index1 + 4)
                    singlePaste.Param(8 * Param_Index + 5) = singletab.arrayParam(8 * index1 + 5)
                    singlePaste.Param(8 * Param_Index + 6) = singletab.arrayParam(8 * index1 + 6)
                    singlePaste.Param(8 * Param_Index + 7) = singletab.arrayParam(8 * index1 + 7)
                    Param_Index += 1
                End If
            Next
            singlePaste.CanPaste = True
            singlePaste.NumItem = numberOfSelectedItems - nLabel2
        End If
        ' The filled item is stored back in the shared slot, where Paste2 reads it.
        Paste_List(0) = singlePaste
    End Sub
    ''' <summary>
    ''' Inserts the clipboard steps before the single selected row. Afterwards the pasted steps
    ''' start at that row, and the former rows from there on move down by NumItem.
    ''' </summary>
    Private Sub Paste2()
        Dim singletab As New ScriptTabPage
        Dim singlePaste As New PasteItem
        Dim numberOfSelectedItems As Integer
        Dim numberIteammoved As Integer
        Dim selectedIndex As Integer
        Dim listbp(0 To 7) As Integer      'indx break point
        Dim listbpstep(0 To 7) As Integer 'indx backup step which is break point
        Dim numBreakPoint, numBreakPointbef As Integer
        Dim tmpOpStack As New Stack(Of Operator_t)
        singletab = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        singlePaste = Paste_List(0)
        numberOfSelectedItems = singletab.FunctionText.SelectedItems.Count
        ' The selected row is the insertion point, so exactly one row is required; with none
        ' selected the method does nothing.
        If numberOfSelectedItems = 0 Then Exit Sub
        If numberOfSelectedItems > 1 Then
            Call ModuleCrossThreads.ShowWarning(Me, "Paste only can select a step.", True, "Warning")
            Exit Sub
        End If

        ' The result after insertion may not exceed Script.TABFUNCNUM steps; if it would, the
        ' paste is refused with a warning and nothing changes.
        If (singletab.StepSize + singlePaste.NumItem) > Script.TABFUNCNUM Then
            Call ModuleCrossThreads.ShowWarning(Me, "A Script can only contain 256 steps.", True, "Warning")
            Exit Sub
        End If
        ' Nothing happens until Copy has filled the clipboard and set CanPaste.
        If singlePaste.CanPaste = True Then
            Dim temppaste As New PasteItem
            temppaste = singlePaste
            numberIteammoved = singlePaste.NumItem
            selectedIndex = singletab.FunctionText.SelectedIndices(0)

            ' One undo record per pasted step. Each carries the whole paste count in PopN and the
            ' insertion row in ColumnL. The Back fields are empty and the BreakPoint flags False,
            ' since no step existed there before.
            For ii As Integer = 0 To singlePaste.NumItem - 1
                '////Push into Undo stack
                Dim op As New Operator_t
                op.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
                op.PopN = singlePaste.NumItem
                op.ColumnL = selectedIndex
                op.Func = singlePaste.Func(ii)
                op.Operate = "Paste"
                op.Back_Param1 = ""
                op.Back_Param2 = ""
                op.Back_Param3 = ""
                op.Back_Param4 = ""
                op.Back_Param5 = ""
                op.Back_Param6 = ""
                op.Back_Param7 = ""
                op.Back_Param8 = ""
                op.Forth_Param1 = singlePaste.Param(8 * ii + 0)
                op.Forth_Param2 = singlePaste.Param(8 * ii + 1)
                op.Forth_Param3 = singlePaste.Param(8 * ii + 2)
                op.Forth_Param4 = singlePaste.Param(8 * ii + 3)
                op.Forth_Param5 = singlePaste.Param(8 * ii + 4)
                op.Forth_Param6 = singlePaste.Param(8 * ii + 5)
                op.Forth_Param7 = singlePaste.Param(8 * ii + 6)
                op.Forth_Param8 = singlePaste.Param(8 * ii + 7)
                op.Back_JumpTo = ""
                op.Forth_JumpTo = singlePaste.JumpTo(ii)
                op.Back_BreakPoint = False
                op.Forth_BreakPoint = False
                tmpOpStack.Push(op)
            Next

            ' Records go through tmpOpStack first, which reverses their order: with three steps,
            ' Operate_Stack receives step 2, then 1, then 0, leaving step 0's record on top.
            For ii As Integer = 1 To singlePaste.NumItem
                Operate_Stack.Push(tmpOpStack.Pop)
            Next
            If StripBtn_Undo.Enabled = False Then StripBtn_Undo.Enabled = True
            ' Marks the script as unsaved; while connected, saving to ROM is enabled and Run and
            ' Step are disabled.
            askSaveFile = True
            If flag_ConnectStatus = True Then
                ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                ToolStripButtonEnabled(Me, tsbRun, False)
                ToolStripButtonEnabled(Me, tsbStep, False)
            End If
            ' A new edit invalidates any redo history, so the forward stack is emptied and its
            ' button disabled.
            If Forward_Stack.Count > 0 Then
                Forward_Stack.Clear()
                StripBtn_CaclUndo.Enabled = False
            End If
            '///Move all paste_list from selectedIndex to singlePaste.NumItem
            For ii As Integer = selectedIndex To singletab.FunctionText.Items.Count - 1
                ' Appends the existing rows from the insertion point onward after the clipboard
                ' entries, building the combined block. Example: 2 clipboard steps, 5 rows,
                ' insertion at row 1: slots 2 to 5 receive rows 1 to 4, and the counter ends at 6.
                temppaste.Func(numberIteammoved) = singletab.arrayFunc(ii)
                temppaste.JumpTo(numberIteammoved) = singletab.TruePage(ii).JumpTO
                temppaste.Param(8 * numberIteammoved + 0) = singletab.arrayParam(8 * ii + 0)
                temppaste.Param(8 * numberIteammoved + 1) = singletab.arrayParam(8 * ii + 1)
                temppaste.Param(8 * numberIteammoved + 2) = singletab.arrayParam(8 * ii + 2)
                temppaste.Param(8 * numberIteammoved + 3) = singletab.arrayParam(8 * ii + 3)
                temppaste.Param(8 * numberIteammoved + 4) = singletab.arrayParam(8 * ii + 4)
                temppaste.Param(8 * numberIteammoved + 5) = singletab.arrayParam(8 * ii + 5)
                temppaste.Param(8 * numberIteammoved + 6) = singletab.arrayParam(8 * ii + 6)
                temppaste.Param(8 * numberIteammoved + 7) = singletab.arrayParam(8 * ii + 7)
                numberIteammoved += 1
            Next
            temppaste.CanPaste = False
            temppaste.NumItem = numberIteammoved
            numberIteammoved = 0
            ' Writes the combined block back starting at the insertion row. The upper bound equals
            ' selectedIndex plus the block length minus 1, 1 + 6 - 1 = 6 in the example above.
            ' Breakpoint flags on these rows are cleared here and restored from the list view's
            ' state images below.
            For ii As Integer = selectedIndex To (singletab.FunctionText.Items.Count - 1 + singlePaste.NumItem)
                singletab.arrayFunc(ii) = temppaste.Func(numberIteammoved)
                singletab.TruePage(ii).JumpTO = temppaste.JumpTo(numberIteammoved)
                singletab.TruePage(ii).BreakPoint = False
                singletab.arrayParam(8 * ii + 0) = temppaste.Param(8 * numberIteammoved + 0)
                singletab.arrayParam(8 * ii + 1) = temppaste.Param(8 * numberIteammoved + 1)
                singletab.arrayParam(8 * ii + 2) = temppaste.Param(8 * numberIteammoved + 2)
                singletab.arrayParam(8 * ii + 3) = temppaste.Param(8 * numberIteammoved + 3)
                singletab.arrayParam(8 * ii + 4) = temppaste.Param(8 * numberIteammoved + 4)
                singletab.arrayParam(8 * ii + 5) = temppaste.Param(8 * numberIteammoved + 5)
                singletab.arrayParam(8 * ii + 6) = temppaste.Param(8 * numberIteammoved + 6)
                singletab.arrayParam(8 * ii + 7) = temppaste.Param(8 * numberIteammoved + 7)
                numberIteammoved += 1
            Next

            '///// 'Check break point change to ...

            For ii As Integer = 0 To 6
                listbp(ii) = 0
                listbpstep(ii) = 0
            Next

            numBreakPoint = 0
            numBreakPointbef = 0
            ' Records breakpoint rows from the old list view, where StateImageIndex 1 marks a
            ' breakpoint. Rows at or after the insertion point are shifted by NumItem: a
            ' breakpoint at row 3 with 2 steps inserted at row 1 moves to row 5. Earlier rows keep
            ' their index.
            For index As Integer = 0 To singletab.FunctionText.Items.Count - 1
                If singletab.FunctionText.Items(index).StateImageIndex = 1 Then
                    If index >= selectedIndex Then
                        listbp(numBreakPoint) = StepConvert2BP(TabControl_ScriptNumber.SelectedIndex, index)
                        listbpstep(numBreakPoint) = index + singlePaste.NumItem
                    Else
                        listbp(numBreakPoint) = BPNONACTIVE
                        listbpstep(numBreakPoint) = index
                    End If
                    numBreakPoint += 1
                    numBreakPointbef += 1
                End If
            Next
            ' The list view is rebuilt from the arrays, now longer by NumItem.
            singletab.FunctionText.Items.Clear()
            singletab.StepSize += singlePaste.NumItem
            numBreakPoint = 0
            For i As Integer = 0 To singletab.StepSize - 1
                Dim item As New ListViewItem
                item.Text = ""
                Dim funcStr = singletab.arrayFunc(i)
                'Thay doi rich text tai day theo case..
                Select Case funcStr
                    Case "Script_Exit 1"
                        item.ForeColor = Color.Brown
                    Case "End 1"
                        '//Change Color of End() Instruction

                        item.ForeColor = Color.Brown

                    Case "Unconditional_Jump 4"
                        singletab.TruePage(i).JumpTO = singletab.arrayParam(8 * i + 3)
                    Case "ForLoop_Jump 5"
                        singletab.TruePage(i).JumpTO = singletab.arrayParam(8 * i + 4)
                    Case "Conditional_Jump_Int 6"
                        singletab.TruePage(i).JumpTO = singletab.arrayParam(8 * i + 5)
                    Case "Conditional_Jump_Float 6"
                        singletab.TruePage(i).JumpTO = singletab.arrayParam(8 * i + 5)
                    Case "DIn_Jump 4"
                        singletab.TruePage(i).JumpTO = singletab.arrayParam(8 * i + 3)
                    Case Else

                End Select
                Dim sLine As String
                ' The first column stays blank and the generated step text goes in the second.
                sLine = Text_GenLineTxt(singletab.arrayFunc(i), singletab, i)
                item.SubItems.Add(sLine)
                ' listbpstep was filled in ascending row order, so one pointer walks through it as
                ' rows are rebuilt; a row gets the breakpoint image only when it matches the next
                ' recorded row.
                If numBreakPoint < numBreakPointbef AndAlso i = listbpstep(numBreakPoint) Then
                    item.StateImageIndex = 1
                    numBreakPoint += 1
                Else
                    item.StateImageIndex = 0
                End If
                singletab.FunctionText.Items.Add(item)
            Next
            ' Selects the insertion row, which now holds the first pasted step. The list scrolls
            ' up to five rows below it, or to the last step when fewer remain.
            singletab.FunctionText.Items(selectedIndex).Selected = True
            If singletab.StepSize - 1 > selectedIndex + 5 Then
                singletab.FunctionText.EnsureVisible(selectedIndex + 5)
            Else
                singletab.FunctionText.EnsureVisible(singletab.StepSize - 1)
            End If
            If singletab.StepSize > 0 Then isBlankScript = False
            ' The updated tab is written back to its slot in TabPage_List.
            TabPage_List(TabControl_ScriptNumber.SelectedIndex) = singletab
        End If
    End Sub
    Private Sub StripButton_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_Copy.Click
        Call Copy()
    End Sub
    Private Sub StripButton_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_Cut.Click
        Call Copy()
        Call Delete2()
    End Sub
    Private Sub StripButton_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtn_Paste.Click
        Call Paste2()
    End Sub

    Private Sub TabControl_ScriptNumber_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl_ScriptNumber.Selected
        ' The event can fire before TabPage_List exists, while no tab is selected, or while the
        ' tabs are cleared after the list (Mono selects the next tab as each one is removed).
        If IsNothing(TabPage_List) = True Then Exit Sub
        If TabControl_ScriptNumber.SelectedIndex < 0 Or TabControl_ScriptNumber.SelectedIndex >= TabPage_List.Count Then Exit Sub
        ' Shows the selected script's name in the name box.
        TBox_SptName.Text = TabPage_List(TabControl_ScriptNumber.SelectedIndex).Page.Text
        Dim ii As Integer
        Dim tmpTab As New ScriptTabPage
        tmpTab = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        ' A script with no steps leaves the content panel unchanged.
        If IsNothing(tmpTab.arrayFunc(0)) = True Then Exit Sub
        If tmpTab.StepSize = 0 Then Exit Sub
        Dim Step1 As Integer
        Step1 = -1
        ' A blue background marks the step last shown in the content panel; the first such row is
        ' taken.
        For ii = 0 To tmpTab.StepSize - 1
            If tmpTab.FunctionText.Items(ii).BackColor = Color.Blue Then
                Step1 = ii
                Exit For
            End If
        Next
        ' After Exit For, ii equals Step1, so the panel is filled for the highlighted row, with
        ' 8*ii as the start of its parameter block. If no row is highlighted, row 0 gets the
        ' white-on-blue highlight and is shown.
        If Step1 <> -1 Then
            Call TabContent(tmpTab.arrayFunc(ii), 8 * ii)
        Else
            tmpTab.FunctionText.Items(0).BackColor = Color.Blue
            tmpTab.FunctionText.Items(0).ForeColor = Color.White
            Call TabContent(tmpTab.arrayFunc(0), 0)
        End If
    End Sub
#End Region


End Class
