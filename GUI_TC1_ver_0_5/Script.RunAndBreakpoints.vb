' Drives the script editor's step lists, function tree and Run, Step, Pause and Stop buttons,
' writing commands to the device through agent and switching which controls are enabled. Steps are
' numbered globally across script tabs by adding up the StepSize of earlier tabs, and StepConvert,
' StepConvert2BP and SptColumnCvert translate between that number and a tab plus position. A
' breakpoint is kept in two places that must agree: the StateImageIndex icon of its list item (0
' none, 1 breakpoint, 2 breakpoint with arrow, 3 arrow only) and one of the seven slots
' bpList(1..7), where BPNONACTIVE marks a free slot. SetBreakPT copies those slots to the device.
' Run state passes between handlers through the shared flags sendMachineCode, isPause, canlisten
' and flag_UpdateReg, and several device writes run on background tasks.
Imports System
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Collections.Generic
Imports System.Threading.Tasks
Imports ComLib
Imports ComLib.ModBusRTU
Imports ComLib.ComLibTypes
Imports TabControlEx
Imports Framework.Controls


Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate


    '=============== Sub Routines ======================
    Private Sub ListView_Step_SelectedIndexChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) Handles ListView_Step.ItemSelectionChanged
        Dim tmpScriptTabPage As New ScriptTabPage   '選兩步以上要能編輯參數
        Dim i As Integer
        Dim strFunctionType As String
        Dim intFuncIdx As Integer

        ' Works on the currently selected script tab, whose index is also its index in
        ' TabPage_List.
        tmpScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        If tmpScriptTabPage.FunctionText.Items.Count > 0 Then
            For i = 0 To tmpScriptTabPage.FunctionText.Items.Count - 1
                ' Repaints every step white on black to clear earlier highlighting, except that a
                ' brown last row is left alone so it keeps its colouring.
                If (i = tmpScriptTabPage.FunctionText.Items.Count - 1) And _
                   (tmpScriptTabPage.FunctionText.Items(i).ForeColor = Color.Brown) Then Exit For
                tmpScriptTabPage.FunctionText.Items(i).BackColor = System.Drawing.Color.White
                tmpScriptTabPage.FunctionText.Items(i).ForeColor = System.Drawing.Color.Black
            Next
        End If

        ' When the last step is the script terminator ('Script_Exit 1' or 'End 1'), it is forced
        ' unselected and unchecked, so it never joins a selection.
        With tmpScriptTabPage.FunctionText.Items(tmpScriptTabPage.FunctionText.Items.Count - 1)
            If (tmpScriptTabPage.arrayFunc(tmpScriptTabPage.FunctionText.Items.Count - 1) = "Script_Exit 1") Or _
            (tmpScriptTabPage.arrayFunc(tmpScriptTabPage.FunctionText.Items.Count - 1) = "End 1") Then
                .Selected = False
                .Checked = False
            End If
        End With

        With tmpScriptTabPage.FunctionText.SelectedItems()
            ' firstCh is the step whose parameters are shown; with no selection it falls back to
            ' step 0.
            If .Count = 0 Then
                firstCh = 0
            End If

            ' Insert is offered only for exactly one selected step and only while step editing is
            ' enabled. With several rows selected, firstCh keeps the index from the earlier single
            ' selection.
            If .Count = 1 Then
                firstCh = tmpScriptTabPage.FunctionText.SelectedIndices(0)
                If ToolStrip_StepEdit.Enabled Then
                    btnFunctionInsert.Enabled = True
                Else
                    btnFunctionInsert.Enabled = False
                End If

            Else
                btnFunctionInsert.Enabled = False
            End If

            ' Selected rows are drawn white on blue, and the page is written back into
            ' TabPage_List after the colour changes.
            If .Count > 0 Then
                For i = 0 To .Count - 1
                    tmpScriptTabPage.FunctionText.Items(tmpScriptTabPage.FunctionText.SelectedIndices(i)).BackColor = System.Drawing.Color.Blue
                    tmpScriptTabPage.FunctionText.Items(tmpScriptTabPage.FunctionText.SelectedIndices(i)).ForeColor = Color.White
                Next

                TabPage_List(TabControl_ScriptNumber.SelectedIndex) = tmpScriptTabPage
                i = firstCh
                strFunctionType = tmpScriptTabPage.arrayFunc(i)
                ' Each step owns eight slots in arrayParam, so step 3's parameters start at index
                ' 24. TabContent gets the step's function name and that offset to fill the
                ' parameter panel.
                intFuncIdx = 8 * i
                TabContent(strFunctionType, intFuncIdx)

            End If
        End With
    End Sub

    Private Sub ListView_Step_MouseDoubleClick(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_Step.MouseDoubleClick
        Dim tmpScriptTabPage As New ScriptTabPage
        Dim idx As Integer
        Dim j As Integer

        ' A right double-click only clears the selection of every step in the current tab.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            tmpScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)

            For j = 0 To tmpScriptTabPage.StepSize - 1
                If tmpScriptTabPage.FunctionText.Items(j).Selected Then
                    tmpScriptTabPage.FunctionText.Items(j).Selected = False
                End If
            Next

            TabPage_List(TabControl_ScriptNumber.SelectedIndex) = tmpScriptTabPage

        Else
            ' Breakpoints are edited only while a connection is open.
            If flag_ConnectStatus = False Then Exit Sub
            tmpScriptTabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)

            ' MultiSelect doubles as the edit-allowed flag: Run turns it off on every list and
            ' Pause and Stop turn it back on, so breakpoints can only be changed while the script
            ' is not running.
            If tmpScriptTabPage.FunctionText.MultiSelect Then
                With tmpScriptTabPage.FunctionText.SelectedItems
                    If .Count > 0 Then  '有選
                        idx = tmpScriptTabPage.FunctionText.SelectedIndices(0)
                        ' Icons 1 and 2 both carry a breakpoint, so this double-click removes it.
                        ' The first step finds the slot holding this step's zero-based global
                        ' number.
                        If (tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 1) Or
                            (tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 2) Then '取消breakpoint
                            For j = 1 To 7
                                If bpList(j) = StepConvert2BP(TabControl_ScriptNumber.SelectedIndex, idx) Then
                                    bpListAct = j
                                    Exit For
                                End If
                            Next
                            ' If the arrow is on this step too (icon 2), the same LdrCmd value 19
                            ' that the Pause button writes is sent and the icon keeps only the
                            ' arrow (3). A plain breakpoint icon goes back to 0.
                            If tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 2 Then    'point + arrow sign
                                agent.Write(ODList.LdrCmd, 19, False)

                                isPause = True
                                tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 3
                                tmpScriptTabPage.TruePage(idx).BreakPoint = False
                            Else    'point sign
                                tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 0
                                tmpScriptTabPage.TruePage(idx).BreakPoint = False
                            End If
                            ' The slot found above is freed for reuse.
                            bpList(bpListAct) = BPNONACTIVE
                        Else    'set breakpoint
                            ' Adding a breakpoint takes the lowest free slot among 1 to 7.
                            For j = 1 To 7
                                If bpList(j) = BPNONACTIVE Then
                                    bpListAct = j
                                    Exit For
                                End If
                            Next
                            ' If the loop ran out without a free slot, j ends at 8 and all seven
                            ' slots are taken, so nothing is added and no icon changes.
                            If (j = 8) And (bpList(7) <> BPNONACTIVE) Then Exit Sub
                            ' A row that already shows the arrow (3) becomes breakpoint plus arrow
                            ' (2); any other row becomes a plain breakpoint (1).
                            If tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 3 Then  'point sign
                                tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 2
                                tmpScriptTabPage.TruePage(idx).BreakPoint = True
                            Else    'point sign
                                tmpScriptTabPage.FunctionText.Items(idx).StateImageIndex = 1
                                tmpScriptTabPage.TruePage(idx).BreakPoint = True
                            End If
                            ' Stores the zero-based global step number. For example, with 10 steps
                            ' in tab 0, step 2 of tab 1 is stored as 12.
                            bpList(bpListAct) = StepConvert2BP(TabControl_ScriptNumber.SelectedIndex, idx)
                        End If
                    End If

                    ' Sends all seven slots to the device on a background task after every add or
                    ' remove.
                    SetBreakPT()

                    breakpointSend = False
                    TabPage_List(TabControl_ScriptNumber.SelectedIndex) = tmpScriptTabPage
                End With
            Else
                ShowWarning(Me, "Pause or stop script can edit the break points.", True, "Warning")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns a one-based global step number: the step counts of all earlier tabs, plus the
    ''' column, plus one. With tab sizes 10 and 5, tab 1 column 2 gives 13. Cal_LabelToStep uses
    ''' this value as a jump target.
    ''' </summary>
    Function StepConvert(ByVal Script As Integer, ByVal NColumn As Integer) As Integer
        Dim i As Integer
        Dim sum As Integer = 0
        If Script = 0 Then
            StepConvert = NColumn + 1
        Else
            For i = 0 To Script - 1
                sum = sum + TabPage_List.Item(i).StepSize
            Next
            StepConvert = sum + NColumn + 1
        End If
        Return StepConvert
    End Function

    ''' <summary>
    ''' Same sum as StepConvert but zero-based (tab 1 column 2 with a first tab of 10 steps gives
    ''' 12); this is the form stored in bpList.
    ''' </summary>
    Function StepConvert2BP(ByVal Script As Integer, ByVal NColumn As Integer) As Integer
        Dim i As Integer
        Dim sum As Integer = 0
        If Script = 0 Then
            StepConvert2BP = NColumn
        Else
            For i = 0 To Script - 1
                sum = sum + TabPage_List.Item(i).StepSize
            Next
            StepConvert2BP = sum + NColumn
        End If
        Return StepConvert2BP
    End Function

    ''' <summary>
    ''' Reverses the one-based numbering: it selects the tab holding StepNum and returns its
    ''' one-based position within that tab. With sizes 10 and 5, 7 selects tab 0 and returns 7, 15
    ''' selects tab 1 and returns 5, and 12 selects tab 1 and returns 2. A number beyond all steps
    ''' changes no tab and returns 0.
    ''' </summary>
    Function SptColumnCvert(ByVal StepNum As Integer) As Integer
        Dim step_sum As Integer = 0
        Dim s, c As Integer

        If TabPage_List.Item(0).StepSize >= StepNum Then
            tabControlSelectedIndexSet(TabControl_ScriptNumber, 0)
            SptColumnCvert = StepNum
            Return SptColumnCvert
        End If

        For s = 0 To TabPage_List.Count - 1
            step_sum = step_sum + TabPage_List.Item(s).StepSize
            If step_sum = StepNum Then
                SptColumnCvert = TabPage_List.Item(s).StepSize
                tabControlSelectedIndexSet(TabControl_ScriptNumber, s)
                Return SptColumnCvert
            ElseIf step_sum > StepNum Then
                c = s
                tabControlSelectedIndexSet(TabControl_ScriptNumber, c)
                step_sum = step_sum - TabPage_List.Item(s).StepSize
                SptColumnCvert = CInt(StepNum) - CInt(step_sum)
                Return SptColumnCvert
            End If
        Next
        Return SptColumnCvert
    End Function

    Private Sub TreeView_FunctionTree_NodeMouseClick(ByVal sender As Object, _
                                                     ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_FunctionTree.NodeMouseClick

        Dim objSender As New Object

        Dim x As Integer
        Dim arr As System.Windows.Forms.TreeNode
        Dim str As System.Windows.Forms.TabPage

        ' Resets the background of the first seven top-level nodes and their children before the
        ' clicked node is highlighted; the loop expects at least seven top-level nodes.
        For x = 0 To 6 'hard code for RelativePosition 假設共0~6
            TreeView_FunctionTree.Nodes(x).BackColor = Color.FromArgb(64, 64, 64)
            For Each arr In TreeView_FunctionTree.Nodes(x).Nodes
                arr.BackColor = Color.FromArgb(64, 64, 64)
            Next
        Next

        ' A right click clears the chosen function and the tree selection.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            strFunctionSelected = ""
            TreeView_FunctionTree.SelectedNode = Nothing
            Exit Sub
        End If

        objSender = New Object
        ' The node's Name picks the parameter page: the TabControl1 page with the same name is
        ' shown and remembered in preShowTabPage, and strFunctionSelected holds the name for later
        ' use.
        objSender = e.Node.Name

        If objSender.Equals(Nothing) Then
            Return
        Else
            e.Node.BackColor = System.Drawing.Color.Blue  'TreeView select one
            strFunctionSelected = objSender
            For Each str In TabControl1.TabPages
                If str.Name.Equals(objSender) Then
                    TabControl1.SelectedTab = str
                    preShowTabPage = str
                End If
            Next
            TopMost = False
        End If
    End Sub

    Private Sub ToolBtn_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        Dim n As Integer
        Dim j As Integer
        Dim tmpScriptTabPage As ScriptTabPage
        ' Writes 0 to LdrCmd and clears both delay entries on the device before the UI is reset.
        agent.Write(ODList.LdrCmd, 0, False)
        agent.Write(ODList.MotorLcdDelayClr, 0, False)
        agent.Write(ODList.ScriptDelayClr, 0, False)

        tmpScriptTabPage = TabPage_List(tcScriptNumberSelectedIndex())

        ' Clears the selection and then reselects nowStep only if it is a valid index in the
        ' current tab.
        For n = 0 To (tmpScriptTabPage.StepSize - 1)
            If (tmpScriptTabPage.StepSize = 0) Then
                Exit For
            End If
            If tmpScriptTabPage.FunctionText.Items(n).Selected Then
                tmpScriptTabPage.FunctionText.Items(n).Selected = False
            End If
        Next

        If (nowStep >= 0) And (nowStep <= tmpScriptTabPage.StepSize - 1) Then
            tmpScriptTabPage.FunctionText.Items(nowStep).Selected = True
        End If

        TabPage_List(tcScriptNumberSelectedIndex()) = tmpScriptTabPage

        ' On every tab, the arrow icons are dropped (3 to 0, 2 to 1) while breakpoints stay, and
        ' multi-select is switched back on so the lists can be edited again.
        For j = 0 To (TabPage_List.Count - 1)
            If (TabPage_List.Count = 0) Then
                Exit For
            End If

            tmpScriptTabPage = TabPage_List(j)

            For n = 0 To tmpScriptTabPage.StepSize - 1
                If (tmpScriptTabPage.FunctionText.Items(n).StateImageIndex = 3) Then
                    tmpScriptTabPage.FunctionText.Items(n).StateImageIndex = 0
                End If
                If (tmpScriptTabPage.FunctionText.Items(n).StateImageIndex = 2) Then
                    tmpScriptTabPage.FunctionText.Items(n).StateImageIndex = 1
                End If
            Next

            listViewMultiSelect(tmpScriptTabPage.FunctionText, True)
            TabPage_List(j) = tmpScriptTabPage
        Next


        ' Restores the editing and file buttons. Step stays off for a blank script, and Save to
        ' ROM is enabled only when flag_CodeChangeInRun is set.
        listViewMultiSelect(ListView_Step, True) '選兩步以上要能編輯參數
        ControlEnabled(ToolStrip_StepEdit, True)
        ControlEnabled(btnFunctionAdd, True)

        ControlEnabled(btnFunctionInsert, False)

        ToolStripButtonEnabled(Me, tsbImport, True)
        ToolStripButtonEnabled(Me, tsbExport, True)
        ToolStripButtonEnabled(Me, tsbSaveScript, True)
        ToolStripButtonEnabled(Me, tsbNewScript, True)
        ToolStripButtonEnabled(Me, tsbStop, False)
        ToolStripButtonEnabled(Me, tsbStep, Not isBlankScript)
        ToolStripButtonEnabled(Me, tsbPause, False)
        ToolStripButtonEnabled(Me, tsbRun, True)
        ToolStripButtonEnabled(Me, tsbSaveToRom, flag_CodeChangeInRun)

        ' Resetting sendMachineCode to 0 makes the next Run take its first-start branch.
        sendMachineCode = 0
        breakpointSend = False
        canlisten = False
        flag_UpdateReg = False
        isPause = False

    End Sub

    Private Sub ToolBtn_Pause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPause.Click
        ' Writes LdrCmd 19, marks the run paused, re-enables selection, removes arrows from every
        ' tab except the current one, and refreshes the registers.
        agent.Write(ODList.LdrCmd, 19, False)

        isPause = True
        StepMultipSelect(True)

        ClrGraphicBP(tcScriptNumberSelectedIndex())
        UpdateRegister()

        ToolStripButtonEnabled(Me, tsbStop, True)
        ToolStripButtonEnabled(Me, tsbStep, Not isBlankScript)
        ToolStripButtonEnabled(Me, tsbPause, False)
        ToolStripButtonEnabled(Me, tsbRun, True)
        ToolStripButtonEnabled(Me, tsbSaveToRom, False)

    End Sub

    '透過顯示的結果，判斷所傳之值的實際size為何
    Private Function CodeSize(ByVal ByteArr As Byte()) As Integer
        ' Scans backwards from the third-last byte for the first index where a byte and the next
        ' one are both not 255, so trailing 255 bytes count as unused. For {1,2,3,255,255}, index
        ' 2 fails because 3 is followed by 255, and index 1 succeeds, so the result is 1. If no
        ' pair qualifies, the result is 0.
        Dim i As Integer
        Dim tmp As UInt32
        CodeSize = 0
        For i = ByteArr.Length - 3 To 0 Step -1
            If ByteArr(i) <> 255 And ByteArr(i + 1) <> 255 Then
                tmp = i
                Exit For
            End If
        Next
        CodeSize = tmp

        Return CodeSize
    End Function

    '設定是否可以改變當前選取列數，改變行為顏色  TRUE:可以改變行 FALSE:不可改變行
    Private Sub StepMultipSelect(ByVal Multip As Boolean)
        Dim tmpScriptTabPage As ScriptTabPage
        Dim i As Integer

        ' Both branches apply the same flag to every tab's list and write each page back into
        ' TabPage_List.
        If Multip Then
            For i = 0 To (TabPage_List.Count - 1)
                tmpScriptTabPage = TabPage_List(i)
                listViewMultiSelect(tmpScriptTabPage.FunctionText, True)
                TabPage_List(i) = tmpScriptTabPage
            Next
        Else
            For i = 0 To (TabPage_List.Count - 1)

                tmpScriptTabPage = TabPage_List(i)

                listViewMultiSelect(tmpScriptTabPage.FunctionText, False)

                TabPage_List(i) = tmpScriptTabPage
            Next
        End If
    End Sub

    Private Sub ToolBtn_Step_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbStep.Click
        ' Run and Step are disabled on the calling thread first, so Step cannot be pressed again
        ' while the background task is still writing.
        ToolStripButtonEnabled(Me, tsbRun, False)
        ToolStripButtonEnabled(Me, tsbStep, False)
        Task.Factory.StartNew(Sub()
                                  ' Writes LdrCmd 19 and then 23, in that order.
                                  agent.Write(ODList.LdrCmd, 19, False)
                                  agent.Write(ODList.LdrCmd, 23, False)
                                  ' sendMachineCode counts the Run and Step commands sent since
                                  ' the last Stop; registers are refreshed only when an earlier
                                  ' command exists.
                                  If sendMachineCode <> 0 Then
                                      UpdateRegister()
                                  End If

                                  flag_UpdateReg = False
                                  isPause = True
                                  canlisten = True
                                  sendMachineCode = sendMachineCode + 1

                                  ControlEnabled(ToolStrip_StepEdit, False)
                                  ControlEnabled(btnFunctionAdd, False)
                                  ControlEnabled(btnFunctionInsert, False)

                                  ToolStripButtonEnabled(Me, tsbStop, True)
                                  ToolStripButtonEnabled(Me, tsbStep, True)
                                  ToolStripButtonEnabled(Me, tsbPause, False)
                                  ToolStripButtonEnabled(Me, tsbRun, True)
                                  ToolStripButtonEnabled(Me, tsbSaveToRom, False)
                              End Sub)
    End Sub

    Private Sub ToolBtn_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRun.Click
        ' First start since Stop: a blank script gets LdrCmd 1 and any other script gets 3 with
        ' canlisten set. Multi-select is then turned off everywhere, which also locks breakpoint
        ' editing.
        If sendMachineCode = 0 Then
            If isBlankScript Then
                agent.Write(ODList.LdrCmd, 1, False)
            Else
                agent.Write(ODList.LdrCmd, 3, False)
                canlisten = True
            End If
            listViewMultiSelect(ListView_Step, False)    'prohibit selecting more than one step
            StepMultipSelect(False)   '設定該行在作用中不可再手動選取别行
        Else
            ' When continuing, a paused run gets only LdrCmd 1 or 3. An unpaused run gets an extra
            ' write of 5 or 7 after it.
            If isBlankScript Then
                If isPause Then
                    agent.Write(ODList.LdrCmd, 1, False)
                Else
                    agent.Write(ODList.LdrCmd, 1, False)
                    agent.Write(ODList.LdrCmd, 5, False)
                End If
            Else
                If isPause Then
                    agent.Write(ODList.LdrCmd, 3, False)
                Else
                    agent.Write(ODList.LdrCmd, 3, False)
                    agent.Write(ODList.LdrCmd, 7, False)
                End If
            End If
            listViewMultiSelect(ListView_Step, False)    'prohibit selecting more than one step
            StepMultipSelect(False)   '設定該行在作用中不可再手動選取别行

            canlisten = True
            flag_UpdateReg = False
            isPause = False
        End If

        ' Counting this command makes the next Run or Step treat the script as already started.
        sendMachineCode = sendMachineCode + 1

        ' Step editing and file actions stay locked until Pause or Stop re-enables them.
        ControlEnabled(ToolStrip_StepEdit, False)
        ControlEnabled(btnFunctionAdd, False)
        ControlEnabled(btnFunctionInsert, False)

        ToolStripButtonEnabled(Me, tsbImport, False)
        ToolStripButtonEnabled(Me, tsbExport, False)
        ToolStripButtonEnabled(Me, tsbSaveScript, False)
        ToolStripButtonEnabled(Me, tsbNewScript, False)
        ToolStripButtonEnabled(Me, tsbStop, True)
        ToolStripButtonEnabled(Me, tsbStep, False)
        ToolStripButtonEnabled(Me, tsbPause, True)
        ToolStripButtonEnabled(Me, tsbRun, False)
        ToolStripButtonEnabled(Me, tsbSaveToRom, False)
    End Sub

    'Func: 計算Label以下的跳躍點，存在Label_List
    '      運算時間：0ms
    Private Sub Cal_LabelToStep()
        Dim li As Label2Step
        Dim tp As ScriptTabPage
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        '計算label所指向的step
        For i = 0 To Label_List.Count - 1
            ' First pass: a label's target is the first step, scanning tabs in order, whose
            ' function is 'Label 2' and whose second parameter slot (8k + 1) equals the label
            ' name. Its JumpStep becomes the one-based StepConvert value. A label with no match
            ' keeps its earlier JumpStep.
            li = Label_List(i)

            Dim found As Boolean = False
            For j = 0 To TabPage_List.Count - 1
                If found Then Exit For

                tp = TabPage_List.Item(j)
                For k = 0 To tp.StepSize - 1
                    If tp.arrayFunc(k) = "Label 2" And li.Label = tp.arrayParam(8 * k + 1) Then
                        li.JumpStep = StepConvert(j, k)
                        found = True
                        Exit For
                    End If
                Next
            Next

            ' The updated entry is written back into Label_List.
            Label_List.Item(i) = li
        Next

        '依照label散布到每一個需要的地方
        For j = 0 To TabPage_List.Count - 1
            tp = TabPage_List.Item(j)
            For k = 0 To tp.StepSize - 1
                ' Second pass: each step with a non-empty JumpTO gets its first parameter slot
                ' (8k) set to the matching label's JumpStep. If no label matches, the slot is left
                ' unchanged.
                If tp.TruePage(k).JumpTO <> "" Then
                    For i = 0 To Label_List.Count - 1
                        If tp.TruePage(k).JumpTO = Label_List.Item(i).Label Then
                            tp.arrayParam(8 * k + 0) = Label_List.Item(i).JumpStep
                            Exit For
                        End If
                    Next
                End If
            Next
            TabPage_List.Item(j) = tp
        Next

    End Sub

    ''' <summary>
    ''' Drops the arrow from every tab except the one at index execption: icon 3 becomes 0 and icon
    ''' 2 becomes 1, so breakpoints stay.
    ''' </summary>
    Private Sub ClrGraphicBP(ByVal execption As Integer)
        Dim tmpScriptTabPage As ScriptTabPage
        Dim i As Integer
        Dim j As Integer

        For i = 0 To (TabPage_List.Count - 1)
            If i = execption Then
                Continue For
            End If

            tmpScriptTabPage = TabPage_List(i)

            For j = 0 To tmpScriptTabPage.StepSize - 1
                If (tmpScriptTabPage.FunctionText.Items(j).StateImageIndex = 3) Then
                    tmpScriptTabPage.FunctionText.Items(j).StateImageIndex = 0
                ElseIf (tmpScriptTabPage.FunctionText.Items(j).StateImageIndex = 2) Then
                    tmpScriptTabPage.FunctionText.Items(j).StateImageIndex = 1
                End If
            Next

            TabPage_List(i) = tmpScriptTabPage
        Next

    End Sub
    Private Sub GraphicBPToBPList()
        Task.Factory.StartNew(Sub()
                                  ' Clears the device entries starting at &H204202 and all seven
                                  ' slots, then rebuilds the slots from the icons.
                                  For c As Integer = 1 To 7
                                      agent.Write(CType(&H204202 + c - 1, UInt32), BPNONACTIVE, False)
                                      bpList(c) = BPNONACTIVE
                                  Next

                                  Dim i As Integer
                                  Dim j As Integer
                                  Dim BPIdx As Integer
                                  Dim tmpScriptTabPage As ScriptTabPage
                                  Dim iImageIdx As Integer
                                  For i = 0 To TabPage_List.Count - 1
                                      tmpScriptTabPage = TabPage_List(i)

                                      For j = 0 To tmpScriptTabPage.FunctionText.Items.Count - 1
                                          ' The icon is read through listviewImageIndex because
                                          ' this runs on a background task and the list belongs to
                                          ' the UI thread.
                                          iImageIdx = listviewImageIndex(tmpScriptTabPage.FunctionText, j)
                                          ' Breakpoint icons (1 or 2) fill free slots in tab and
                                          ' step order. Any breakpoints after the seventh get no
                                          ' slot.
                                          If (iImageIdx = 1) OrElse (iImageIdx = 2) Then
                                              BPIdx = StepConvert2BP(i, j)

                                              For k As Integer = 1 To 7
                                                  If bpList(k) = BPNONACTIVE Then
                                                      bpList(k) = BPIdx
                                                      Exit For
                                                  End If
                                              Next
                                          End If
                                      Next
                                  Next

                                  SetBreakPT(True)

                              End Sub)
    End Sub

    Private Function listviewImageIndex(ByVal listview As ListView, ByVal idx As Integer)
        ' Called off the UI thread, it re-invokes itself on the list's thread. If that call
        ' throws, Nothing is returned, which the caller's Integer reads as 0 (no breakpoint).
        If listview.InvokeRequired Then
            Try
                Return listview.Invoke(New listviewImageIndexDelegate(AddressOf listviewImageIndex), listview, idx)
            Catch e As Exception
            End Try
        Else
            Return listview.Items(idx).StateImageIndex
        End If
        Return Nothing
    End Function

    Private Sub SetBreakPT(Optional ByVal ignore_NonAct As Boolean = False)
        Task.Factory.StartNew(
            Sub()
                ' Copies slots 1 to 7 to the seven entries starting at BreakPoint1 on a background
                ' task, so the caller does not wait for the writes.
                For i As Integer = 1 To 7
                    agent.Write(ODList.BreakPoint1 + i - 1, bpList(i))
                Next
            End Sub
        )
    End Sub

    Private Sub clearAllBreakPoints()   'clear break points
        Task.Factory.StartNew(
           Sub()
               ' Clears the same seven device entries and the local slots together, keeping the
               ' two in agreement.
               For i As Integer = 1 To 7
                   agent.Write(CType(&H204202 + i - 1, UInt32), BPNONACTIVE, False)
                   bpList(i) = BPNONACTIVE
               Next
           End Sub
       )
    End Sub


    Private Sub ChkBox_WaitMove_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBox_WaitTimeOut.CheckStateChanged, ChkBox_WaitMotionAbort.CheckStateChanged
        ' The jump-to label controls are active when either wait option is checked, and the
        ' timeout value fields only when the timeout option is checked.
        If ((ChkBox_WaitMotionAbort.CheckState = CheckState.Checked) Or (ChkBox_WaitTimeOut.CheckState = CheckState.Checked)) Then
            Label_JumpTo.Enabled = True
            Combo_WMDLabel.Enabled = True
        Else
            Label_JumpTo.Enabled = False
            Combo_WMDLabel.Enabled = False
        End If

        If (ChkBox_WaitTimeOut.CheckState = CheckState.Checked) Then
            Label_WaitTimeOit.Enabled = True
            Label_TimeOutUnit.Enabled = True
            TBox_WaitMoveDone.Enabled = True
        Else
            Label_WaitTimeOit.Enabled = False
            Label_TimeOutUnit.Enabled = False
            TBox_WaitMoveDone.Enabled = False
        End If
    End Sub
End Class
