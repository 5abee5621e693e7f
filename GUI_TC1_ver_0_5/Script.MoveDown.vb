' Handles three toolbar actions on the script editor form: moving the selected script step down
' one place, building and viewing the generated machine code, and offering to read code stored in
' the device's FLASH. The move-down handler keeps four parallel per-step stores in step: the list
' view rows, arrayFunc, the TruePage jump and breakpoint data, and arrayParam with eight slots per
' step. It then pushes an Operator_t record onto Operate_Stack, empties Forward_Stack, and marks
' the script as needing a save. The FLASH handler only starts a read through Start_AskVMCode and
' shows the progress window.
Imports System.Runtime.InteropServices


Imports System.IO

Imports AxTabControlEx
Imports ComLib
Imports ComLib.ModuleCommandSet
Imports ComLib.ModuleSerialPort
Imports ComLib.ModuleToolStrip
Imports ComLib.ModuleError


Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate


    Private Sub StripButton_MoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StripBtn_MoveDown.Click

        Dim i As Integer
        Dim temp As String
        Dim boolTemp As Boolean
        Dim SelectIndex As Integer

        Dim SptPg As ScriptTabPage = TabPage_List.Item(TabControl_ScriptNumber.SelectedIndex)

        Dim item As New ListViewItem
        Dim item2 As New ListViewItem


        ' Nothing happens when no step is selected, and the move is refused when more than one is
        ' selected.
        If SptPg.FunctionText.SelectedItems.Count > 0 Then
            If SptPg.FunctionText.SelectedItems.Count > 1 Then
                ShowWarning(Me, "Move down operator only can select a step.", True)
            Else
                SelectIndex = SptPg.FunctionText.SelectedIndices(0)

                ' The last step cannot move down, and no step may be moved below a following
                ' "Script_Exit 1" or "End 1" line.
                If SelectIndex = SptPg.FunctionText.Items.Count - 1 Then Exit Sub
                If SptPg.arrayFunc(SelectIndex + 1) = "Script_Exit 1" Then Exit Sub
                If SptPg.arrayFunc(SelectIndex + 1) = "End 1" Then Exit Sub
                ' Each new row takes the state image of the row it replaces in position, so the
                ' marker moves with its step.
                If SptPg.FunctionText.Items(SelectIndex).StateImageIndex = 1 Then item2.StateImageIndex = 1
                If SptPg.FunctionText.Items(SelectIndex + 1).StateImageIndex = 1 Then item.StateImageIndex = 1

                Dim temparray2() As String
                ' Column 1 holds "number text". The code skips the first space-separated token
                ' plus one more character, then puts the new 1-based number in front. For example,
                ' with SelectIndex 2, "4 Delay 100" becomes "3 Delay 100".
                temparray2 = Split(SptPg.FunctionText.Items(SelectIndex + 1).SubItems(1).Text, " ")
                Dim lentemp2 As Integer
                lentemp2 = Len(temparray2(0)) + 2
                Dim buildstr3 As String
                buildstr3 = (SelectIndex + 1).ToString & " " & Mid(SptPg.FunctionText.Items(SelectIndex + 1).SubItems(1).Text, lentemp2)
                item.SubItems.Add(buildstr3)


                temparray2 = Split(SptPg.FunctionText.Items(SelectIndex).SubItems(1).Text, " ")
                lentemp2 = Len(temparray2(0)) + 2
                buildstr3 = (SelectIndex + 2).ToString & " " & Mid(SptPg.FunctionText.Items(SelectIndex).SubItems(1).Text, lentemp2)
                item2.SubItems.Add(buildstr3)

                ' The two inserts push the original rows to SelectIndex+2 and SelectIndex+3.
                ' Removing at SelectIndex+2 twice deletes both originals.
                SptPg.FunctionText.Items.Insert(SelectIndex, item)
                SptPg.FunctionText.Items.Insert(SelectIndex + 1, item2)
                SptPg.FunctionText.Items.RemoveAt(SelectIndex + 2)
                SptPg.FunctionText.Items.RemoveAt(SelectIndex + 2)


                ' The function text and TruePage data are swapped in the same order as the rows,
                ' so that row index and array index still name the same step.
                temp = SptPg.arrayFunc(SelectIndex + 1)
                SptPg.arrayFunc(SelectIndex + 1) = SptPg.arrayFunc(SelectIndex)
                SptPg.arrayFunc(SelectIndex) = temp

                temp = SptPg.TruePage(SelectIndex + 1).JumpTO
                SptPg.TruePage(SelectIndex + 1).JumpTO = SptPg.TruePage(SelectIndex).JumpTO
                SptPg.TruePage(SelectIndex).JumpTO = temp

                boolTemp = SptPg.TruePage(SelectIndex + 1).BreakPoint
                SptPg.TruePage(SelectIndex + 1).BreakPoint = SptPg.TruePage(SelectIndex).BreakPoint
                SptPg.TruePage(SelectIndex).BreakPoint = boolTemp

                ' arrayParam is flat, with step n's parameters at n*8 through n*8+7. For example,
                ' swapping steps 2 and 3 swaps indices 16–23 with 24–31.
                For i = 0 To 7
                    temp = SptPg.arrayParam(((SelectIndex + 1) * 8) + i)

                    SptPg.arrayParam(((SelectIndex + 1) * 8) + i) = SptPg.arrayParam((SelectIndex * 8) + i)
                    SptPg.arrayParam((SelectIndex * 8) + i) = temp
                Next i

                ' The moved step is selected again at its new position, so clicking repeatedly
                ' keeps moving the same step.
                SptPg.FunctionText.Items(SelectIndex + 1).Selected = True

                TabPage_List.Item(TabControl_ScriptNumber.SelectedIndex) = SptPg

                ' The undo record stores the upper index of the swapped pair in ColumnL, and the
                ' function now at that index in Func. All parameter, jump and breakpoint fields
                ' are left empty.
                Dim ScrptOper As New Operator_t
                ScrptOper.SptSelectIndex = TabControl_ScriptNumber.SelectedIndex
                ScrptOper.PopN = 1
                ScrptOper.ColumnL = SelectIndex
                ScrptOper.Func = SptPg.arrayFunc(SelectIndex)
                ScrptOper.Operate = "MoveDown"
                ScrptOper.Back_Param1 = ""
                ScrptOper.Back_Param2 = ""
                ScrptOper.Back_Param3 = ""
                ScrptOper.Back_Param4 = ""
                ScrptOper.Back_Param5 = ""
                ScrptOper.Back_Param6 = ""
                ScrptOper.Back_Param7 = ""
                ScrptOper.Back_Param8 = ""
                ScrptOper.Forth_Param1 = ""
                ScrptOper.Forth_Param2 = ""
                ScrptOper.Forth_Param3 = ""
                ScrptOper.Forth_Param4 = ""
                ScrptOper.Forth_Param5 = ""
                ScrptOper.Forth_Param6 = ""
                ScrptOper.Forth_Param7 = ""
                ScrptOper.Forth_Param8 = ""
                ScrptOper.Back_JumpTo = ""
                ScrptOper.Forth_JumpTo = ""
                ScrptOper.Back_BreakPoint = False
                ScrptOper.Forth_BreakPoint = False
                Operate_Stack.Push(ScrptOper)

                If Not StripBtn_Undo.Enabled Then StripBtn_Undo.Enabled = True
                askSaveFile = True
                ' While a board is connected, the edited script can be saved to ROM, but Run and
                ' Step stay disabled until then.
                If flag_ConnectStatus Then
                    ToolStripButtonEnabled(Me, Me.tsbSaveToRom, True)
                    ToolStripButtonEnabled(Me, Me.tsbRun, False)
                    ToolStripButtonEnabled(Me, Me.tsbStep, False)
                End If
                ' A new edit discards any operations waiting in Forward_Stack and disables
                ' StripBtn_CaclUndo.
                If Forward_Stack.Count > 0 Then
                    Forward_Stack.Clear()
                    StripBtn_CaclUndo.Enabled = False
                End If
            End If
        End If

    End Sub

    Private Sub StripBtn_Memory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StripBtn_Memory.Click
        ExecMachineCode()
        If flag_DeleteGenFile Then DeletePreviousFiles()    'Delete the generate file by script if GUI view memory / generate file by save

        StripBtn_Memory.Enabled = True
        tsbSaveToRom.Enabled = True                         'Memory view path is not push to board.
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        Dim BigData_Param As BigDataParam

        ' The FLASH prompt is offered only when the VirtualMachine revision is at least 4 and
        ' haveCode is set. Otherwise functionPath is cleared and flashWrn records an empty VM in
        ' FLASH.
        If (Revisions.VirtualMachine >= 4) And haveCode Then
            If Revisions.VirtualMachine >= 5 Then
                DBG("codeType = " & codeType)

            End If
            ShowWarning(Me, "Code in FLASH, load and save to file ?")
            If My.Forms.MyWarning.DialogResult = Windows.Forms.DialogResult.OK Then

                ' The request reads SIZE_MACHCODEARR items from index 0 over one channel from this
                ' object-dictionary entry.
                BigData_Param.OD_Index = CType(&H233301, ODList)
                BigData_Param.StartIndex = 0
                BigData_Param.DataCnt = SIZE_MACHCODEARR
                BigData_Param.ChCnt = 1

                Start_AskVMCode(BigData_Param)
                ' The progress window opens offset 200 by 100 pixels from the form's top-left
                ' corner. Choosing Cancel leaves everything unchanged.
                Me.sendProgress.Location = Me.Location + New Point(200, 100)
                Me.sendProgress.Text = "Load FLASH data"
                Me.sendProgress.Show()
            ElseIf My.Forms.MyWarning.DialogResult = Windows.Forms.DialogResult.Cancel Then

            End If

        Else
            functionPath = ""
            flashWrn = FLASH_Warn.EmptyVM_InFLASH
        End If

    End Sub
End Class
