' Reverses and replays recorded edits to a script page's step list, one group of entries at a
' time. Each page keeps its steps in parallel storage: arrayFunc holds one function name per step,
' TruePage holds each step's JumpTO and BreakPoint, and arrayParam holds eight parameters per step
' at 8 * step + k, with StepSize counting the steps in use. GetUndoData pops entries from
' Operate_Stack, reverses them using their Back_ fields and pushes them onto Forward_Stack.
' GetCancleUndoData does the mirror move, reapplying Forth_ fields and pushing entries back onto
' Operate_Stack. Both toggle the Undo and CaclUndo toolbar buttons, and both call Lab_Add or
' Lab_Remove when the affected step has the function "Label 2".
Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate
#Region " Windows Form Designer generated code "

#End Region
#Region " User Variables "
#End Region

#Region "Undo redo function"

    ''' <summary>
    ''' Undoes the most recent group of edits on TPage and returns the same page. The group size is
    ''' the PopN of the entry on top of Operate_Stack. Each entry is popped, reversed on the page
    ''' and pushed onto Forward_Stack, so a group lands there in reverse order and redo replays it
    ''' in the order it was first recorded. Each entry's ColumnL names the step it touched.
    ''' </summary>
    Private Function GetUndoData(ByRef TPage As ScriptTabPage) As ScriptTabPage

        Dim Current As Operator_t = New Operator_t

        ' With nothing recorded, the page comes back untouched and the button states are left as
        ' they are.
        If (Operate_Stack.Count = 0) Then
            Return TPage
        End If

        ' Peek leaves the entry in place; only its PopN is read here to size the group, and the
        ' loop below does the popping.
        Current = Operate_Stack.Peek

        Dim index As Integer
        Dim tempString As String
        Dim tempBool As Boolean
        ' VB evaluates the For bound once, so reassigning Current inside the loop does not change
        ' how many entries are taken; a PopN of 3 takes three entries unless the stack empties
        ' first.
        For i As Integer = 1 To Current.PopN

            ' The Select below picks the reverse of the recorded operation by its Operate text; an
            ' unrecognised text still moves the entry to Forward_Stack without touching the page.
            Current = Operate_Stack.Pop()
            index = 0
            Select Case Current.Operate
                ' An added step sits at the end of the list, so undoing it drops the last slot,
                ' index StepSize - 1; with StepSize 4 that is slot 3, and StepSize becomes 3.
                Case "Add"
                    index = TPage.StepSize - 1

                    TPage.arrayFunc(index) = ""

                    TPage.TruePage(index).JumpTO = Current.Back_JumpTo
                    ' The breakpoint the appended step has now is saved into the entry before
                    ' being overwritten, so redo's Add can put it back from Forth_BreakPoint.
                    Current.Forth_BreakPoint = TPage.TruePage(index).BreakPoint
                    TPage.TruePage(index).BreakPoint = Current.Back_BreakPoint
                    ' Parameters of the step at index occupy arrayParam(8 * index) through
                    ' arrayParam(8 * index + 7); for index 3 that is elements 24 to 31. The
                    ' vacated slot receives the entry's Back_ values rather than blanks.
                    TPage.arrayParam(8 * index + 0) = Current.Back_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Back_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Back_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Back_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Back_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Back_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Back_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Back_Param8

                    TPage.StepSize = TPage.StepSize - 1
                    ' For "Label 2" steps, the second parameter is handed to Lab_Remove along with
                    ' the removal of the step; the redo path hands the Forth_ copy to Lab_Add.
                    If (Current.Func = "Label 2") Then
                        Call Lab_Remove(Current.Back_Param2)
                    End If
                ' Restoring a deleted step reopens its old position ColumnL and writes the saved
                ' Back_ contents into it.
                Case "Delete"
                    ' Walks from the last step downwards so each row is copied before it is
                    ' overwritten; with StepSize 5 and ColumnL 2, rows 4, 3 and 2 move to 5, 4 and
                    ' 3, and slot 2 is free. The storage must hold at least StepSize + 1 rows.
                    For j As Integer = (TPage.StepSize - 1) To Current.ColumnL Step -1
                        TPage.arrayFunc(j + 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j + 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j + 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j + 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j + 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j + 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j + 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j + 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j + 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j + 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j + 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    ' The restored step gets its function name, jump target, breakpoint and all
                    ' eight parameters from the Back_ fields recorded with the Delete.
                    index = Current.ColumnL
                    TPage.arrayFunc(index) = Current.Func
                    TPage.TruePage(index).JumpTO = Current.Back_JumpTo
                    TPage.TruePage(index).BreakPoint = Current.Back_BreakPoint
                    TPage.arrayParam(8 * index + 0) = Current.Back_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Back_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Back_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Back_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Back_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Back_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Back_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Back_Param8

                    TPage.StepSize = TPage.StepSize + 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Add(Current.Back_Param2)
                    End If
                ' A pasted step was placed at ColumnL, so undoing the paste removes that row and
                ' closes the gap; Insert below is handled the same way.
                Case "Paste"
                    index = Current.ColumnL
                    ' Captures the breakpoint of the row being removed so that redo's Paste can
                    ' restore it from Forth_BreakPoint.
                    Current.Forth_BreakPoint = TPage.TruePage(index).BreakPoint

                    ' Ascending order is needed because each row moves down into a slot whose
                    ' contents were already copied out; with StepSize 5 and ColumnL 1, rows 2, 3
                    ' and 4 move to 1, 2 and 3.
                    For j As Integer = (Current.ColumnL + 1) To (TPage.StepSize - 1)
                        TPage.arrayFunc(j - 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j - 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j - 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j - 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j - 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j - 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j - 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j - 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j - 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j - 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j - 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    ' After the shift, the old last row is a duplicate, so it is blanked: empty
                    ' function, jump target and parameters, with the breakpoint off.
                    index = TPage.StepSize - 1
                    TPage.arrayFunc(index) = ""

                    TPage.TruePage(index).JumpTO = ""
                    TPage.TruePage(index).BreakPoint = False
                    TPage.arrayParam(8 * index + 0) = ""
                    TPage.arrayParam(8 * index + 1) = ""
                    TPage.arrayParam(8 * index + 2) = ""
                    TPage.arrayParam(8 * index + 3) = ""
                    TPage.arrayParam(8 * index + 4) = ""
                    TPage.arrayParam(8 * index + 5) = ""
                    TPage.arrayParam(8 * index + 6) = ""
                    TPage.arrayParam(8 * index + 7) = ""

                    ' The count drops only after the clear, because both the loop bound and the
                    ' index of the slot to blank rely on the old StepSize.
                    TPage.StepSize = TPage.StepSize - 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Remove(Current.Back_Param2)
                    End If
                ' Undoing an insert removes the row at ColumnL exactly as undoing a paste does,
                ' including saving its breakpoint for redo.
                Case "Insert"
                    index = Current.ColumnL
                    Current.Forth_BreakPoint = TPage.TruePage(index).BreakPoint

                    For j As Integer = (Current.ColumnL + 1) To (TPage.StepSize - 1)
                        TPage.arrayFunc(j - 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j - 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j - 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j - 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j - 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j - 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j - 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j - 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j - 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j - 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j - 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    index = TPage.StepSize - 1
                    TPage.arrayFunc(index) = ""
                    TPage.TruePage(index).JumpTO = ""
                    TPage.TruePage(index).BreakPoint = False
                    TPage.arrayParam(8 * index + 0) = ""
                    TPage.arrayParam(8 * index + 1) = ""
                    TPage.arrayParam(8 * index + 2) = ""
                    TPage.arrayParam(8 * index + 3) = ""
                    TPage.arrayParam(8 * index + 4) = ""
                    TPage.arrayParam(8 * index + 5) = ""
                    TPage.arrayParam(8 * index + 6) = ""
                    TPage.arrayParam(8 * index + 7) = ""

                    TPage.StepSize = TPage.StepSize - 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Remove(Current.Back_Param2)
                    End If
                ' Modify restores only the jump target and the eight parameters; the function
                ' name, breakpoint and StepSize stay as they are.
                Case "Modify"
                    index = Current.ColumnL
                    TPage.TruePage(index).JumpTO = Current.Back_JumpTo
                    TPage.arrayParam(8 * index + 0) = Current.Back_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Back_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Back_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Back_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Back_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Back_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Back_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Back_Param8
                ' A move is its own inverse: undoing MoveUp swaps row ColumnL with the row above
                ' it again, so ColumnL must be at least 1. The redo path runs the same swap.
                Case "MoveUp"
                    index = Current.ColumnL

                    tempString = TPage.arrayFunc(index - 1)
                    TPage.arrayFunc(index - 1) = TPage.arrayFunc(index)
                    TPage.arrayFunc(index) = tempString

                    tempString = TPage.TruePage(index - 1).JumpTO
                    TPage.TruePage(index - 1).JumpTO = TPage.TruePage(index).JumpTO
                    TPage.TruePage(index).JumpTO = tempString

                    tempBool = TPage.TruePage(index - 1).BreakPoint
                    TPage.TruePage(index - 1).BreakPoint = TPage.TruePage(index).BreakPoint
                    TPage.TruePage(index).BreakPoint = tempBool

                    ' The eight parameters of the two rows are swapped one by one; with ColumnL 3,
                    ' elements 16 to 23 trade places with elements 24 to 31.
                    For n As Integer = 0 To 7
                        tempString = TPage.arrayParam(8 * (index - 1) + n)
                        TPage.arrayParam(8 * (index - 1) + n) = TPage.arrayParam(8 * index + n)
                        TPage.arrayParam(8 * index + n) = tempString
                    Next

                ' Undoing MoveDown swaps row ColumnL with the row below it, so ColumnL + 1 must be
                ' a valid row.
                Case "MoveDown"
                    index = Current.ColumnL

                    tempString = TPage.arrayFunc(index + 1)
                    TPage.arrayFunc(index + 1) = TPage.arrayFunc(index)
                    TPage.arrayFunc(index) = tempString

                    tempString = TPage.TruePage(index + 1).JumpTO
                    TPage.TruePage(index + 1).JumpTO = TPage.TruePage(index).JumpTO
                    TPage.TruePage(index).JumpTO = tempString

                    tempBool = TPage.TruePage(index + 1).BreakPoint
                    TPage.TruePage(index + 1).BreakPoint = TPage.TruePage(index).BreakPoint
                    TPage.TruePage(index).BreakPoint = tempBool

                    For n As Integer = 0 To 7
                        tempString = TPage.arrayParam(8 * (index + 1) + n)
                        TPage.arrayParam(8 * (index + 1) + n) = TPage.arrayParam(8 * index + n)
                        TPage.arrayParam(8 * index + n) = tempString
                    Next
            End Select
            ' The reversed entry, carrying any breakpoint captured above, becomes available to
            ' redo.
            Forward_Stack.Push(Current)
            ' Stops early when the undo stack runs out, so a PopN larger than the remaining
            ' entries never pops an empty stack.
            If (Operate_Stack.Count = 0) Then Exit For
        Next

        ' Enables redo whenever Forward_Stack holds entries.
        If (Forward_Stack.Count > 0) Then
            Me.StripBtn_CaclUndo.Enabled = True
        End If
        ' Undo is disabled only when no entries remain; otherwise its state is left unchanged.
        If (Operate_Stack.Count = 0) Then
            Me.StripBtn_Undo.Enabled = False
        End If

        Return TPage
    End Function

    ''' <summary>
    ''' Redoes the most recently undone group on TPage and returns the same page. The group size is
    ''' the PopN of the entry on top of Forward_Stack, which is the last entry the undo pass moved
    ''' there. Each entry is reapplied from its Forth_ fields and pushed back onto Operate_Stack,
    ''' which puts the group back in its original order for a later undo.
    ''' </summary>
    Private Function GetCancleUndoData(ByRef TPage As ScriptTabPage) As ScriptTabPage

        Dim Current As Operator_t = New Operator_t

        ' With nothing to redo, the page and the buttons are left untouched.
        If (Forward_Stack.Count = 0) Then
            Return TPage
        End If
        ' Only the group size is read here; the PopN of this top entry decides how many entries
        ' the loop takes, and the bound is fixed when the loop starts.
        Current = Forward_Stack.Peek
        Dim index As Integer
        Dim tempString As String
        Dim tempBool As Boolean

        For i As Integer = 1 To Current.PopN

            ' Each pass reapplies the next entry by its Operate text; an unknown text goes back to
            ' Operate_Stack with no change to the page.
            Current = Forward_Stack.Pop()
            Select Case Current.Operate
                Case "Add"
                    ' Redoing Add appends at index StepSize, the first unused slot; with StepSize
                    ' 3, the step goes into slot 3 and parameters 24 to 31, and StepSize becomes
                    ' 4.
                    index = TPage.StepSize
                    TPage.arrayFunc(index) = Current.Func

                    TPage.TruePage(index).JumpTO = Current.Forth_JumpTo
                    ' Forth_BreakPoint holds the value the undo pass saved from this slot, so the
                    ' appended step regains its breakpoint.
                    TPage.TruePage(index).BreakPoint = Current.Forth_BreakPoint
                    TPage.arrayParam(8 * index + 0) = Current.Forth_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Forth_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Forth_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Forth_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Forth_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Forth_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Forth_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Forth_Param8

                    TPage.StepSize = TPage.StepSize + 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Add(Current.Forth_Param2)
                    End If
                ' Redoing a delete removes row ColumnL again and closes the gap by shifting later
                ' rows down one.
                Case "Delete"

                    index = Current.ColumnL
                    ' Saves the breakpoint of the row being deleted into Back_BreakPoint so that a
                    ' later undo of this Delete restores it.
                    Current.Back_BreakPoint = TPage.TruePage(index).BreakPoint
                    ' Copies in ascending order from ColumnL + 1 to the last row; with StepSize 4
                    ' and ColumnL 0, rows 1, 2 and 3 move to 0, 1 and 2, and row 3 is blanked
                    ' below.
                    For j As Integer = (Current.ColumnL + 1) To (TPage.StepSize - 1)
                        TPage.arrayFunc(j - 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j - 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j - 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j - 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j - 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j - 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j - 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j - 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j - 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j - 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j - 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    ' The last slot is left over after the shift and is cleared before the count
                    ' drops by one.
                    index = TPage.StepSize - 1

                    TPage.arrayFunc(index) = ""

                    TPage.TruePage(index).JumpTO = ""
                    TPage.TruePage(index).BreakPoint = False

                    TPage.arrayParam(8 * index + 0) = ""
                    TPage.arrayParam(8 * index + 1) = ""
                    TPage.arrayParam(8 * index + 2) = ""
                    TPage.arrayParam(8 * index + 3) = ""
                    TPage.arrayParam(8 * index + 4) = ""
                    TPage.arrayParam(8 * index + 5) = ""
                    TPage.arrayParam(8 * index + 6) = ""
                    TPage.arrayParam(8 * index + 7) = ""

                    TPage.StepSize = TPage.StepSize - 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Remove(Current.Forth_Param2)
                    End If

                Case "Paste"
                    ' Redoing a paste reopens slot ColumnL by copying rows upward from the end, so
                    ' no row is overwritten before it is copied; the storage must have room for
                    ' StepSize + 1 rows.
                    For j As Integer = (TPage.StepSize - 1) To Current.ColumnL Step -1
                        TPage.arrayFunc(j + 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j + 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j + 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j + 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j + 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j + 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j + 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j + 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j + 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j + 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j + 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    index = Current.ColumnL

                    ' The pasted step is rebuilt wholly from the Forth_ fields, including the
                    ' breakpoint the undo pass captured.
                    TPage.arrayFunc(index) = Current.Func
                    TPage.TruePage(index).JumpTO = Current.Forth_JumpTo
                    TPage.TruePage(index).BreakPoint = Current.Forth_BreakPoint
                    TPage.arrayParam(8 * index + 0) = Current.Forth_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Forth_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Forth_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Forth_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Forth_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Forth_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Forth_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Forth_Param8

                    TPage.StepSize = TPage.StepSize + 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Add(Current.Forth_Param2)
                    End If

                ' Redoing an insert follows the same path as redoing a paste: open slot ColumnL,
                ' fill it from the Forth_ fields, grow StepSize, and pass a "Label 2" step's
                ' second parameter to Lab_Add.
                Case "Insert"
                    For j As Integer = (TPage.StepSize - 1) To Current.ColumnL Step -1
                        TPage.arrayFunc(j + 1) = TPage.arrayFunc(j)
                        TPage.TruePage(j + 1).JumpTO = TPage.TruePage(j).JumpTO
                        TPage.TruePage(j + 1).BreakPoint = TPage.TruePage(j).BreakPoint
                        TPage.arrayParam(8 * (j + 1) + 0) = TPage.arrayParam(8 * j + 0)
                        TPage.arrayParam(8 * (j + 1) + 1) = TPage.arrayParam(8 * j + 1)
                        TPage.arrayParam(8 * (j + 1) + 2) = TPage.arrayParam(8 * j + 2)
                        TPage.arrayParam(8 * (j + 1) + 3) = TPage.arrayParam(8 * j + 3)
                        TPage.arrayParam(8 * (j + 1) + 4) = TPage.arrayParam(8 * j + 4)
                        TPage.arrayParam(8 * (j + 1) + 5) = TPage.arrayParam(8 * j + 5)
                        TPage.arrayParam(8 * (j + 1) + 6) = TPage.arrayParam(8 * j + 6)
                        TPage.arrayParam(8 * (j + 1) + 7) = TPage.arrayParam(8 * j + 7)
                    Next

                    index = Current.ColumnL

                    TPage.arrayFunc(index) = Current.Func
                    TPage.TruePage(index).JumpTO = Current.Forth_JumpTo
                    TPage.TruePage(index).BreakPoint = Current.Forth_BreakPoint
                    TPage.arrayParam(8 * index + 0) = Current.Forth_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Forth_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Forth_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Forth_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Forth_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Forth_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Forth_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Forth_Param8

                    TPage.StepSize = TPage.StepSize + 1
                    If (Current.Func = "Label 2") Then
                        Call Lab_Add(Current.Forth_Param2)
                    End If
                ' Reapplies the modified jump target and parameters; the function name and
                ' breakpoint are not written by a Modify entry.
                Case "Modify"
                    index = Current.ColumnL
                    TPage.TruePage(index).JumpTO = Current.Forth_JumpTo
                    TPage.arrayParam(8 * index + 0) = Current.Forth_Param1
                    TPage.arrayParam(8 * index + 1) = Current.Forth_Param2
                    TPage.arrayParam(8 * index + 2) = Current.Forth_Param3
                    TPage.arrayParam(8 * index + 3) = Current.Forth_Param4
                    TPage.arrayParam(8 * index + 4) = Current.Forth_Param5
                    TPage.arrayParam(8 * index + 5) = Current.Forth_Param6
                    TPage.arrayParam(8 * index + 6) = Current.Forth_Param7
                    TPage.arrayParam(8 * index + 7) = Current.Forth_Param8
                ' Repeats the swap of rows ColumnL - 1 and ColumnL that undo performed, which
                ' moves the step back up.
                Case "MoveUp"
                    index = Current.ColumnL

                    tempString = TPage.arrayFunc(index - 1)
                    TPage.arrayFunc(index - 1) = TPage.arrayFunc(index)
                    TPage.arrayFunc(index) = tempString

                    tempString = TPage.TruePage(index - 1).JumpTO
                    TPage.TruePage(index - 1).JumpTO = TPage.TruePage(index).JumpTO
                    TPage.TruePage(index).JumpTO = tempString
                    tempBool = TPage.TruePage(index - 1).BreakPoint
                    TPage.TruePage(index - 1).BreakPoint = TPage.TruePage(index).BreakPoint
                    TPage.TruePage(index).BreakPoint = tempBool

                    For n As Integer = 0 To 7
                        tempString = TPage.arrayParam(8 * (index - 1) + n)
                        TPage.arrayParam(8 * (index - 1) + n) = TPage.arrayParam(8 * index + n)
                        TPage.arrayParam(8 * index + n) = tempString
                    Next

                ' Swaps rows ColumnL and ColumnL + 1 again, which moves the step back down.
                Case "MoveDown"
                    index = Current.ColumnL

                    tempString = TPage.arrayFunc(index + 1)
                    TPage.arrayFunc(index + 1) = TPage.arrayFunc(index)
                    TPage.arrayFunc(index) = tempString

                    tempString = TPage.TruePage(index + 1).JumpTO
                    TPage.TruePage(index + 1).JumpTO = TPage.TruePage(index).JumpTO
                    TPage.TruePage(index).JumpTO = tempString

                    tempBool = TPage.TruePage(index + 1).BreakPoint
                    TPage.TruePage(index + 1).BreakPoint = TPage.TruePage(index).BreakPoint
                    TPage.TruePage(index).BreakPoint = tempBool

                    For n As Integer = 0 To 7
                        tempString = TPage.arrayParam(8 * (index + 1) + n)
                        TPage.arrayParam(8 * (index + 1) + n) = TPage.arrayParam(8 * index + n)
                        TPage.arrayParam(8 * index + n) = tempString
                    Next
            End Select
            ' The entry returns to the undo stack so it can be undone again.
            Operate_Stack.Push(Current)
            ' Stops when the redo stack is empty, so a PopN larger than the entries left never
            ' pops an empty stack.
            If (Forward_Stack.Count = 0) Then Exit For
        Next

        ' Disables redo only once nothing is left to redo, and enables undo whenever the undo
        ' stack holds entries.
        If (Forward_Stack.Count = 0) Then
            Me.StripBtn_CaclUndo.Enabled = False
        End If
        If (Operate_Stack.Count > 0) Then
            Me.StripBtn_Undo.Enabled = True
        End If

        Return TPage
    End Function
#End Region
End Class
