' Holds the Scope form's settings and event handlers: scope-type, sample-rate, sample-count,
' trigger and channel combos keep separate saved indices for Normal and for Rolling/Scroll, and
' swapping one list rebuilds the lists that depend on it. Up to four MDI plot windows are created,
' numbered and tracked in PlotList, and each has a checkable drop-down item at the same position
' plus two. A point-to-point repetitive motion runs as a small state machine driven by the
' target-reached heartbeat bit and the dwell timer. Driver connection, control-mode and motor-on
' events update controls, and UI work from other threads is marshalled through Invoke or
' BeginInvoke.
Partial Public Class Scope
    Inherits System.Windows.Forms.Form

#Region "Event"
    Private Sub ScopeType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbScopeType.SelectedIndexChanged
        ' Changes made while the form is hidden are ignored, so none of the saved indices or
        ' control states below are touched then.
        If Not Me.Visible Then Exit Sub
        Dim c As ComboBox = DirectCast(sender, ComboBox)
        scopeTypeSelectedIndex = CType(c.SelectedIndex, ScopeType)

        Select Case scopeTypeSelectedIndex
            Case ScopeType.Normal
                ' Before the rate list is swapped to the normal table, the current rolling
                ' selections are kept in the r* indices so switching back restores them; only rate
                ' indices below 8 are kept.
                If cbbSampleRate.SelectedIndex <> -1 AndAlso cbbSampleRate.SelectedIndex < 8 Then rSampleRateIndex = cbbSampleRate.SelectedIndex
                If Not cbbSampleCount.SelectedIndex = -1 Then rSampleCountIndex = cbbSampleCount.SelectedIndex

                cbbSampleRate.DataSource = NormalFreq_Table
                ' Restoring the saved normal index lets SmplHz_SelectedIndexChanged rebuild the
                ' sample-count list for this scope type.
                cbbSampleRate.SelectedIndex = nSampleRateIndex

                chkAutoLog.Visible = True
                tspbScopeStatus.Visible = True

                ' Setting SelectedIndex to the value it already has raises no event, so the
                ' handler is called directly to reapply the trigger-row visibility.
                If Not cbbTriggerType.SelectedIndex = triggerTypeIndex Then
                    cbbTriggerType.SelectedIndex = triggerTypeIndex
                Else
                    TrigType_SelectedIndexChanged(cbbTriggerType, Nothing)
                End If

                ' Columns 4 and 5 of the middle table are the cells the trigger handler shows or
                ' hides; they are usable only in normal mode.
                For rowIndex = 0 To tlpMiddle.RowCount - 1
                    tlpMiddle.GetControlFromPosition(4, rowIndex).Enabled = True
                    tlpMiddle.GetControlFromPosition(5, rowIndex).Enabled = True
                Next

            Case ScopeType.Rolling, ScopeType.Scroll
                ' The mirror of the normal branch: the normal selections go into the n* indices
                ' before the rolling table replaces the list.
                If Not cbbSampleRate.SelectedIndex = -1 Then nSampleRateIndex = cbbSampleRate.SelectedIndex
                If Not cbbSampleCount.SelectedIndex = -1 Then nSampleCountIndex = cbbSampleCount.SelectedIndex

                cbbSampleRate.DataSource = RollingFreq_Table
                cbbSampleRate.SelectedIndex = rSampleRateIndex

                chkAutoLog.Visible = False
                Try
                    tspbScopeStatus.Visible = False
                Catch ex As Exception
                End Try

                ' Rolling and scroll modes have no trigger; forcing NoTrigger runs
                ' TrigType_SelectedIndexChanged, which hides the trigger rows.
                cbbTriggerType.SelectedIndex = ModuleScopeLogH.Trig_Type.NoTrigger

                For rowIndex = 0 To tlpMiddle.RowCount - 1
                    ' An empty cell returns Nothing, and the resulting exception ends the whole
                    ' handler, so later rows keep their previous state.
                    Try
                        tlpMiddle.GetControlFromPosition(4, rowIndex).Enabled = False
                        tlpMiddle.GetControlFromPosition(5, rowIndex).Enabled = False
                    Catch ex As Exception
                        Exit Sub
                    End Try
                Next
        End Select
    End Sub

    Private Sub SmplHz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbSampleRate.SelectedIndexChanged
        ' A channel combo at index 0 counts as unselected; every other entry adds one to the count
        ' that divides the normal-mode sample counts.
        Dim total_ch_cnt As Integer = 0
        For I As Integer = 0 To 7
            If Not cbbChannels(I).SelectedIndex = 0 Then total_ch_cnt += 1
        Next
        SmplCnt_Generate(cbbSampleRate.Text, total_ch_cnt)
    End Sub

    Private Sub SmplCnt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbSampleCount.SelectedIndexChanged
        ' Called whenever the count changes, so the displayed sample time always matches the
        ' current rate and count text.
        SmplT_Generate(cbbSampleRate.Text, cbbSampleCount.Text)
    End Sub


    ''' <summary>
    ''' The chosen index is saved in triggerTypeIndex so that switching back to normal mode can
    ''' restore it.
    ''' </summary>
    Private Sub TrigType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbTriggerType.SelectedIndexChanged
        Dim c As ComboBox = DirectCast(sender, ComboBox)
        triggerTypeIndex = c.SelectedIndex

        Dim SelectIndex As ModuleScopeLogH.Trig_Type = triggerTypeIndex

        Dim trigLevelEnabled As Boolean = False
        Dim trigLevelVisible As Boolean = False

        Select Case SelectIndex
            Case ModuleScopeLogH.Trig_Type.NoTrigger
                'trigger No used , all invisible
                trigLevelEnabled = False
                trigLevelVisible = False
            ' Trigger types above 4 also need a level value. For example, index 5 enables the rows
            ' and shows the level row, while index 2 enables the rows but hides the level row.
            Case Is > 4
                'SW to Analog
                'all visible
                trigLevelEnabled = True
                trigLevelVisible = True
            Case Else
                'SW to SW
                'trig Level TXT invisible
                trigLevelEnabled = True
                trigLevelVisible = False
        End Select

        ' For each of columns 4 and 5, rows 1–3 follow trigLevelEnabled (shown for any trigger),
        ' and row 4, the level text, follows trigLevelVisible.
        For colIndex = 4 To 5
            For rowIndex = 1 To 3
                ' An empty cell throws here and ends the handler, so the row-4 update is skipped
                ' too.
                Try
                    tlpMiddle.GetControlFromPosition(colIndex, rowIndex).Visible = trigLevelEnabled
                Catch ex As Exception
                    Exit Sub
                End Try
            Next
            tlpMiddle.GetControlFromPosition(colIndex, 4).Visible = trigLevelVisible
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds Ch_List from all eight channel combos, storing each selected source index rather
    ''' than the combo position, then regenerates the sample counts because normal-mode counts
    ''' depend on how many channels are active.
    ''' </summary>
    Private Sub cbbChannels_SelectionChangeCommitted(sender As Object, e As EventArgs)
        Dim c As ComboBox = DirectCast(sender, ComboBox)
        Dim x As Integer = Combo_Ch.ToList.IndexOf(sender)
        Ch_List.Clear()
        For index As Integer = 0 To 7 'index:from 0 to 7 
            If Not cbbChannels(index).SelectedIndex = 0 Then
                Ch_List.Add(cbbChannels(index).SelectedIndex)
            End If
        Next
        SmplCnt_Generate(cbbSampleRate.Text, Ch_List.Count)
    End Sub

    Private Sub ToolStripPlot_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripPlot.ButtonClick, NewPlotToolStripMenuItem1.Click
        NewPlot_Window()
    End Sub

    Private Sub tsbErrorCodeKey_Click(sender As Object, e As EventArgs) Handles tsbErrorCodeKey.Click
        ' Switches the main window to its error-log page, shows it and closes this form.
        Main.SelectForm("ErrorLog", True)
        Main.Show()
        Me.Close()
    End Sub

    Private Sub tsbClearFault_Click(sender As Object, e As EventArgs) Handles tsbClearFault.Click
        ClearFault()
    End Sub

    Private Sub tslDriverKey_DoubleClick(sender As Object, e As EventArgs) Handles tslDriverKey.DoubleClick
        ' The driver-key label works as a toggle for the debugger window and tells it whether it
        ' is being shown or left.
        If Debugger.Visible Then
            Debugger.Hide()
            Debugger.leaveDBGForm()
        Else
            Debugger.Show()
            Debugger.showDBGForm()
        End If
    End Sub
#End Region


    ''' <summary>
    ''' timeCount adds the timer interval in milliseconds once the target is reached. Below
    ''' dwellTime it just waits; at dwellTime it issues the next move and jumps to 1,000,000; it
    ''' waits 200 more; then it resets to WaitingReach. With an interval of 100 and a dwell of 500,
    ''' the move goes at 500, and the reset happens at 1,000,200.
    ''' </summary>
    Private Sub timerPPmodeDwellTime_Tick(sender As Object, e As EventArgs) Handles timerPPmodeDwellTime.Tick
        If targetReach = Scope.targetReachType.Reached Then
            timeCount += Me.timerPPmodeDwellTime.Interval
            If timeCount < 1000000 Then 'stay current point
                If Not timeCount < dwellTime Then
                    Select Case PPmovingType
                        Case PPmoveType.Null

                        Case PPmoveType.Relative
                            ' Relative mode flips the sign, so the motor moves back and forth by
                            ' the same distance; Fix drops any fraction.
                            movingTarget *= -1
                            RunPos(Fix(movingTarget), True)
                        Case PPmoveType.Absolute
                            ' Absolute mode alternates: after arriving at A (1) it heads for B and
                            ' records 2, and the reverse.
                            If movingTarget = 1 Then '1:target A
                                RunPos(CInt(targetB), False)
                                movingTarget = 2 'set for B

                            ElseIf movingTarget = 2 Then '2: target B
                                RunPos(CInt(targetA), False)
                                movingTarget = 1 'set for A

                            End If
                    End Select
                    ' The jump past the dwell range makes sure the move is issued only once per
                    ' arrival.
                    timeCount = 1000000 'run current point, then waitting
                End If

            ElseIf timeCount < 1000200 Then 'waitting for trigger again
            Else 'reset state machine
                timeCount = 0
                ' Going back to WaitingReach lets targetReachFlag_handler flag the next arrival.
                targetReach = Scope.targetReachType.WaitingReach
            End If
        End If
    End Sub

    ''' <summary>
    ''' The two repetitive checkboxes exclude each other; unchecking one clears PPmovingType only if
    ''' it was this box's mode, which stops further repeats.
    ''' </summary>
    Private Sub chkPPRelativeRepetitive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPPRelativeRepetitive.CheckedChanged
        Dim c As CheckBox = DirectCast(sender, CheckBox)
        If c.Checked Then
            CheckBoxChecked(chkPPAbsoluteRepetitive, False)
        Else
            If PPmovingType = PPmoveType.Relative Then PPmovingType = PPmoveType.Null
        End If

    End Sub

    Private Sub chkPPAbsoluteRepetitive_CheckedChanged(sender As Object, e As EventArgs) Handles chkPPAbsoluteRepetitive.CheckedChanged
        Dim c As CheckBox = DirectCast(sender, CheckBox)
        If c.Checked Then
            CheckBoxChecked(chkPPRelativeRepetitive, False)
        Else
            If PPmovingType = PPmoveType.Absolute Then PPmovingType = PPmoveType.Null
        End If
    End Sub

    ''' <summary>
    ''' The Tag (0–2) picks a row of GainSet whose seven values fill the position and velocity gain
    ''' boxes in order. The copy button that points at the selected set itself is disabled; for
    ''' example, Tag 1 disables Copyto2.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles rb1st.CheckedChanged, rb2nd.CheckedChanged, rb3rd.CheckedChanged
        Dim c As RadioButton = DirectCast(sender, RadioButton)
        If c.Checked Then
            gainIndex = CInt(c.Tag)
            ControlText(txtPosKp, GainSet(gainIndex)(0))
            ControlText(txtPosKi, GainSet(gainIndex)(1))
            ControlText(txtPosIKp, GainSet(gainIndex)(2))
            ControlText(txtPosIKi, GainSet(gainIndex)(3))
            ControlText(txtPosIKd, GainSet(gainIndex)(4))
            ControlText(txtVelKp, GainSet(gainIndex)(5))
            ControlText(txtVelKi, GainSet(gainIndex)(6))
            Select Case gainIndex
                Case 0
                    Copyto1.Enabled = False
                    Copyto2.Enabled = True
                    Copyto3.Enabled = True
                Case 1
                    Copyto1.Enabled = True
                    Copyto2.Enabled = False
                    Copyto3.Enabled = True
                Case 2
                    Copyto1.Enabled = True
                    Copyto2.Enabled = True
                    Copyto3.Enabled = False
            End Select
        End If
    End Sub

    Private Sub NewPlot_Window()
        Dim loadedForms As Form() = Me.MdiChildren

        ' At most four plot windows may be open; the limit is checked against the current MDI
        ' children.
        If loadedForms.Count >= 4 Then
            MsgBox("Plot window limit is " & 4)
            Exit Sub
        End If

        ''add window
        Dim plotNumSeq As Integer = 0

        ' Finds the lowest free number from 1 to 4. Names are "Plot n", so Substring(5) is the
        ' number text, compared with Seq by implicit conversion. With Plot 1 and Plot 3 open, Seq
        ' 1 matches, and Seq 2 reaches the last child unmatched, so it is chosen.
        For Seq As Integer = 1 To 4

            For index As Integer = 0 To Me.MdiChildren.Count - 1
                If Seq = loadedForms(index).Name.Substring(5) Then Exit For

                If index = Me.MdiChildren.Count - 1 Then
                    plotNumSeq = Seq
                End If

            Next index
            ' A nonzero plotNumSeq counts as True, so the search stops at the first free number.
            If plotNumSeq Then
                Exit For
            End If
        Next Seq


        ' With no children the inner loop never runs and plotNumSeq stays 0, so the first plot is
        ' numbered 1 here.
        If Me.MdiChildren.Count = 0 Then plotNumSeq = 1

        Dim newPlot As New Scope_Chart
        With newPlot
            .Text = "Plot " & plotNumSeq
            .Name = "Plot " & plotNumSeq
            .MdiParent = Me
            ' The zero-based Tag is what subWindowDrawDone keeps in UndoneList.
            .Tag = plotNumSeq - 1 'plot seq from 0 ~ 3
        End With

        ' PlotList order must match the drop-down order, offset by two, because Plot_Closing and
        ' PlotItemCheck turn one index into the other.
        PlotList.Add(newPlot)

        '' add menu item
        Dim newItem As New ToolStripMenuItem
        With newItem
            .CheckState = CheckState.Checked
            .Checked = True
            .CheckOnClick = True
            .Text = newPlot.Name
        End With
        ToolStripPlot.DropDownItems.Add(newItem)


        Try
            newPlot.Show()
        Catch ex As Exception
            Debug.Print(ex.ToString)
            ' If showing fails, the error goes to debug output and no setup or channels are sent.
            Exit Sub
        End Try

        Dim SetupPackage As Scope_Chart.Chart_Type

        ''send scope setup to new plot window
        SetupPackage.Xaxis.Rolling = cbbScopeType.SelectedIndex
        ' Both values are in microseconds and come from the combo texts by implicit conversion:
        ' 2048 samples at 1000 Hz give a LogTime of 2,048,000, and the Interval is 1,000,000/1000
        ' = 1000.
        SetupPackage.Xaxis.LogTime = (1 / cbbSampleRate.Text * cbbSampleCount.Text * 1000000)
        SetupPackage.Xaxis.Interval = (1 / cbbSampleRate.Text * 1000000)
        SetupPackage.Xaxis.Xmax = 1000
        SetupPackage.Xaxis.Xmin = -1000
        SetupPackage.Yaxis.AutoScale = True
        SetupPackage.Yaxis.Precision = 3
        SetupPackage.Yaxis.Ymax = 1000
        SetupPackage.Yaxis.Ymin = -1000

        RaiseEvent Set_Chart(SetupPackage)

        ''Setup Tool Tip bar | add new channel to plot                
        Dim Sel_Items(Ch_List.Count - 1) As Scope_Chart.Control_Type

        ' Sel_Index holds the positions (0–7) of the selected combos. It is built by the same scan
        ' as Ch_List, so the two lists pair up by order.
        Dim Sel_Index As New List(Of Integer)

        For index2 As Integer = 0 To 7 'index:from 0 to 7 
            If Not cbbChannels(index2).SelectedIndex = 0 Then
                Sel_Index.Add(index2)
            End If
        Next

        For index As Int16 = 0 To Ch_List.Count - 1
            With Sel_Items(index)
                ' Each item gets the combo position as Ch_Index, its name from HbDataSource by
                ' source index, and its unit from ChTable via GetChSrcIdx.
                If Sel_Index.Count = 0 Then .Ch_Index = 0 Else .Ch_Index = Sel_Index.Item(index)
                .Ch_Name = HbDataSource(Ch_List.Item(index))
                .UnitType = ChTable(GetChSrcIdx(Ch_List.Item(index))).UnitType
                .CntUnit = 1
            End With
        Next

        ' With no channels, Ch_List.Count - 1 is -1, which gives an empty array, so ChangeCh is
        ' not raised.
        If Sel_Items.Count > 0 Then
            RaiseEvent ChangeCh(Sel_Items)
        End If


        ' Removing each handler before adding it keeps one subscription per event even if this
        ' runs again on the same objects.
        RemoveHandler newPlot.PlotClose, AddressOf Plot_Closing
        AddHandler newPlot.PlotClose, AddressOf Plot_Closing
        RemoveHandler newPlot.DrawDone, AddressOf subWindowDrawDone
        AddHandler newPlot.DrawDone, AddressOf subWindowDrawDone
        RemoveHandler newItem.CheckedChanged, AddressOf PlotItemCheck
        AddHandler newItem.CheckedChanged, AddressOf PlotItemCheck

        ' A lone plot fills the parent window; with more than one, docking is cleared so they can
        ' be sized and tiled.
        If Me.MdiChildren.Count = 1 Then
            For Each CF As Scope_Chart In Me.MdiChildren
                CF.Dock = DockStyle.Fill
            Next
        Else
            For Each CF As Scope_Chart In Me.MdiChildren
                CF.Dock = DockStyle.None
            Next
        End If
    End Sub

    ''' <summary>
    ''' Finds the closing plot by its Text, detaches its handlers, and removes it from PlotList
    ''' along with the drop-down item at the same index plus two; any exception is swallowed.
    ''' </summary>
    Private Sub Plot_Closing(ByVal Text As String)
        Dim Page_reSeq As Integer

        Try
            If PlotList.Count > 0 Then
                For Each page As Scope_Chart In PlotList
                    If page.Text = Text Then
                        Page_reSeq = PlotList.IndexOf(page)
                        Exit For
                    End If
                Next
                RemoveHandler PlotList(Page_reSeq).PlotClose, AddressOf Plot_Closing
                RemoveHandler CType(ToolStripPlot.DropDownItems(Page_reSeq + 2), ToolStripMenuItem).CheckedChanged, AddressOf PlotItemCheck
                PlotList.RemoveAt(Page_reSeq)

                ToolStripPlot.DropDownItems.RemoveAt(Page_reSeq + 2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PlotItemCheck(sender As Object, e As EventArgs)
        ' Plot menu items start two places into the drop-down, so subtracting two gives the
        ' PlotList index.
        Dim window_no As Integer = ToolStripPlot.DropDownItems.IndexOf(sender) - 2

        PlotList.Item(window_no).Visible = CType(sender, ToolStripMenuItem).Checked
        PlotList.Item(window_no).Invalidate()
    End Sub

    Private Sub CloseAllWindowToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseAllWindowToolStripMenuItem1.Click
        ' Each Close raises PlotClose, and Plot_Closing removes PlotList(0); that removal is what
        ' lets the While loop end.
        For index = 0 To PlotList.Count - 1
            PlotList.Item(index).Visible = True
        Next

        While PlotList.Count <> 0
            PlotList(0).Close()
        End While
    End Sub

    Private Sub VerticalAlignmentToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VerticalAlignmentToolStripMenuItem1.Click
        CancelDock()
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub HorizontalAlignmentToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HorizontalAlignmentToolStripMenuItem1.Click
        CancelDock()
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    ''' <summary>
    ''' Clears docking on every plot before the tiling calls so LayoutMdi can set their sizes.
    ''' </summary>
    Private Sub CancelDock()
        For index = 0 To PlotList.Count - 1
            PlotList.Item(index).Dock = DockStyle.None
        Next
    End Sub
    Private Sub updateCbbCM()
        ' Calls from other threads are re-run on the UI thread through Invoke; failures are logged
        ' through DBG.
        If cbbControlMode.InvokeRequired Then
            Try
                cbbControlMode.Invoke(New EventHandler(AddressOf updateCbbCM))
            Catch ex As Exception
                DBG(ex.Message, True)
            End Try
        Else
            ' The drive's control mode is mapped to a combo index and clamped to the last item.
            ' The selection handler is then called directly so its work runs even when the index
            ' did not change.
            Dim INDEX As Integer = MotorModeSrcToShow(MD.CtrlMode)
            If INDEX > cbbControlMode.Items.Count - 1 Then
                INDEX = cbbControlMode.Items.Count - 1
            End If
            cbbSelectedIndex(cbbControlMode, INDEX)
            cbbControlMode_SelectedIndexChanged(cbbControlMode, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' In normal mode the first count is 4096 divided by the number of channels, then halved four
    ''' times: 3 channels give 1365, 682, 341, 170 and 85. Rolling and scroll modes use a fixed list
    ''' of nine counts.
    ''' </summary>
    Private Sub SmplCnt_Generate(ByVal SmplHz As Integer, ByVal Ch_Cnt As Integer)
        Dim SmplCntArray(4) As String

        If cbbScopeType.SelectedIndex = 0 Then
            'sample count generator: normal type 
            Dim ch_dividend As Integer = Ch_Cnt
            If Ch_Cnt = 0 Then ch_dividend = 1 'no selected channel, sample cnt : 4096 point/frame 

            SmplCntArray(0) = Int(4096 / ch_dividend)
            For index As Integer = 1 To 4
                SmplCntArray(index) = Int(SmplCntArray(0) / (2 ^ index))
            Next
        Else
            'sample count generator for rolling and scroll
            ReDim SmplCntArray(0 To 8)
            SmplCntArray = {500000, 100000, 50000, 10000, 2000, 1000, 500, 250, 125}
        End If
        ' The combo is bound to a copy of the array.
        cbbSampleCount.DataSource = SmplCntArray.Clone

        '[20170503]: Need to verify the sampleCntIndex whether out of bound before setting sampleCntIndex.

        Select Case cbbScopeType.SelectedIndex
            Case 0 'normal type
                ' The saved normal index is applied only if it exists in the new, possibly
                ' shorter, list.
                If cbbSampleCount.Items.Count > nSampleCountIndex Then
                    cbbSampleCount.SelectedIndex = nSampleCountIndex
                End If

            Case 1, 2 ' rolling and scroll
                If cbbSampleCount.Items.Count = SmplCntArray.Count Then
                    cbbSampleCount.SelectedIndex = rSampleCountIndex
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The sample time shown is in milliseconds, count ÷ rate × 1000, rounded to two places: 1365
    ''' samples at 10000 Hz show 136.5.
    ''' </summary>
    Private Sub SmplT_Generate(ByVal Hz As Integer, ByVal Cnt As Integer)
        Dim SmplT As Single
        SmplT = (Cnt / Hz) * 1000

        lblSampleTimeValue.Text = Math.Round(SmplT, 2)
    End Sub

    ''' <summary>
    ''' Records the state in scopeCtrlsEnabled and switches all setting controls. Trigger controls
    ''' change only in normal mode, so in rolling or scroll mode they keep their state.
    ''' </summary>
    Private Sub Scope_Ctrls_Enable(ByVal flag As Boolean)
        scopeCtrlsEnabled = flag
        ControlEnabled(cbbScopeType, flag)
        ControlEnabled(cbbSampleRate, flag)
        ControlEnabled(cbbSampleCount, flag)
        ControlEnabled(chkAutoLog, flag)
        For i As Integer = 0 To 7
            ControlEnabled(Combo_Ch(i), flag)
        Next

        If scopeTypeSelectedIndex = ScopeType.Normal Then ''trigger controls for normal scope type only
            ControlEnabled(cbbTriggerType, flag)
            ControlEnabled(cbbTriggerChannel, flag)
            ControlEnabled(tbPreTrigger, flag)
            For i As Integer = 0 To 1
                ControlEnabled(Txt_TrigLvl(i), flag)
            Next

        End If
        ControlEnabled(pnlRight, flag)
    End Sub

    ''' <summary>
    ''' Sizes X to BufSize and gives each of Ch_cnt channels its own Y array of BufSize. Ch maps
    ''' each slot to its combo position, so Ch_cnt must not exceed the number of selected combos.
    ''' The fill counter starts again at zero.
    ''' </summary>
    Private Sub Data_Buf_Ini(ByVal BufSize As Integer, ByVal Ch_cnt As Integer, ByVal CHList As List(Of ModuleHeartBeat.ChShowList))
        Dim chIndex As New List(Of Integer)
        For index As Integer = 0 To 7 'index:from 0 to 7 
            If Not cbbChannels(index).SelectedIndex = 0 Then
                chIndex.Add(index)
            End If
        Next

        With Data_Buf
            ReDim .X(BufSize - 1)
            ReDim .Y(Ch_cnt - 1)
            ReDim .Ch(Ch_cnt - 1)

            For index As Integer = 0 To Ch_cnt - 1
                ReDim .Y(index)(BufSize - 1)
                .Ch(index) = chIndex(index)
            Next
            Data_Buf_cnt = 0
        End With
    End Sub

    ''' <summary>
    ''' While recording in normal mode, UndoneList holds the Tags of plots that have not finished
    ''' drawing. When the last one reports and auto-log is on, logging starts and the list is
    ''' refilled with every plot's Tag for the next frame.
    ''' </summary>
    Private Sub subWindowDrawDone(ByVal str As String)
        If recording Then
            If scopeTypeSelectedIndex = ScopeType.Normal Then
                If UndoneList.Contains(str) Then
                    UndoneList.Remove(str)
                    If chkAutoLog.Checked AndAlso UndoneList.Count = 0 Then
                        Start_Log(chkAutoLog.Checked)
                        UndoneList.Clear()
                        For index As Integer = 0 To PlotList.Count - 1
                            UndoneList.Add(PlotList(index).Tag)
                        Next
                    End If
                End If
            End If
        End If
    End Sub

#Region "Control Bits"
    ''' <summary>
    ''' Runs on each heartbeat. When the target-reached bit is set and a repetitive mode is active,
    ''' a nonzero dwell marks Reached and leaves the next move to the dwell timer; a zero dwell
    ''' issues the next move at once.
    ''' </summary>
    Private Sub targetReachFlag_handler(ByVal beat As HbData)
        If Not Me.Visible Then Exit Sub
        If Me.Disposing OrElse Me.IsDisposed Then Exit Sub

        If GetBit(beat.STW, HB_STW.TargetReached) AndAlso Not PPmovingType = PPmoveType.Null Then
            ' Only WaitingReach moves to Reached, so heartbeats arriving during the dwell do not
            ' restart it.
            If Not dwellTime = 0 AndAlso targetReach = targetReachType.WaitingReach Then
                targetReach = targetReachType.Reached
            ElseIf dwellTime = 0 AndAlso targetReach = targetReachType.WaitingReach Then
                Select Case PPmovingType
                    Case PPmoveType.Null

                    Case PPmoveType.Relative
                        movingTarget *= -1
                        RunPos(Fix(movingTarget), True)
                    Case PPmoveType.Absolute
                        If movingTarget = 1 Then '1:target A
                            RunPos(CInt(targetB), False)
                            movingTarget = 2 'set for B

                        ElseIf movingTarget = 2 Then '2: target B
                            RunPos(CInt(targetA), False)
                            movingTarget = 1 'set for A

                        End If
                End Select
            End If
        ElseIf GetBit(beat.STW, HB_STW.TargetReached) Then
            PPmovingType = PPmoveType.Null
        End If

    End Sub
#End Region

#Region "Driver Connect Indicator"
    ''' <summary>
    ''' Shows ON in aqua or OFF in red for the driver link; on disconnect the form closes itself
    ''' through closeMyself.
    ''' </summary>
    Private Sub StatusChanged(ByVal isConnected As Boolean, ByVal manualClose As Boolean)

        If Not Me.Visible Then Exit Sub
        If Me.Disposing OrElse Me.IsDisposed Then Exit Sub

        Try
            ToolStripLabelText(Me, tslDriverVal, IIf(isConnected, "ON", "OFF"))
            ToolStripLabelForeColor(Me, tslDriverVal, IIf(isConnected, Color.Aqua, Color.Red))
        Catch ex As Exception
            DBG(ex.ToString(), True)
        End Try

        If Not isConnected Then
            closeMyself()
        End If
    End Sub
#End Region

#Region "ClosePPmode"
    ''' <summary>
    ''' For PositionControlDemand, a True value means point-to-point mode: the control-mode combo
    ''' and S-curve field lock, and Run and Reverse are enabled. Leaving that mode brings the
    ''' motor-on button to the front.
    ''' </summary>
    Private Sub agent_NewData(ByVal index As ComLib.ODList, ByVal val As Object)
        Select Case index
            Case ControlODlist.PositionControlDemand
                Dim IsPPmode As Boolean = val
                ControlEnabled(cbbControlMode, Not IsPPmode)

                If IsPPmode Then
                Else
                    ControlBringToFront(btnMotorON)
                End If

                ControlEnabled(btnRun, IsPPmode)
                ControlEnabled(btnReverse, IsPPmode)

                ControlEnabled(txtSCurveSmplTime, Not IsPPmode)

        End Select
    End Sub
#End Region

    Private Sub closeMyself()
        ' Re-runs on the UI thread when called from another thread; exceptions from Invoke are
        ' ignored.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New EventHandler(AddressOf closeMyself))
            Catch ex As Exception

            End Try
        Else
            Me.Close()
        End If
    End Sub

#Region "Warning if Motor ON"
    Private Sub MotorOnStatusHandler(ByVal Sts As String)
        If Not Me.Visible Then Exit Sub
        If Me.Disposing OrElse Me.IsDisposed Then Exit Sub

        ' checkingMotor lets only the first WaitExternalEnable status open the prompt. BeginInvoke
        ' posts the dialog to the UI thread, where OK writes 1 and any other result writes 0 to
        ' PositionControlEnable.
        If Sts = "WaitExternalEnable" Then
            If checkingMotor Then Exit Sub
            checkingMotor = True

            Me.BeginInvoke(New MethodInvoker(Sub()
                                                      ShowWarning(Me, "Wating external trigger, override?", False, "Warning")
                                                      If MyWarning.DialogResult = Windows.Forms.DialogResult.OK Then
                                                          agent.Write(ControlODlist.PositionControlEnable, CInt(1), False)
                                                      Else
                                                          agent.Write(ControlODlist.PositionControlEnable, CInt(0), False)
                                                      End If
                                                  End Sub))
        End If
    End Sub
#End Region


End Class
