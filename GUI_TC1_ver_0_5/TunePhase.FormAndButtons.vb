' Runs the motor-phasing tuning form. It resets its controls, its plot buffer and eight HallEdge
' slots, starts and cancels the auto-phasing and phase-find runs, and collects and applies Hall
' edge values. PhasingOnFlag governs manual collection: Start clears the edges, the data list and
' the plot before raising the flag, and Stop lowers it. Auto-search and plot clicks redraw only
' while the flag is down, through tcHall_SelectedIndexChanged, which rebuilds plotBuffer from
' hallPlotGraphics on each call. Load must run before Initialize, because Initialize disposes the
' buffer and resets the edges that Load creates.
Imports System.Threading

Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Panel graphics behind plotBuffer. Each rebuild disposes the old one before creating the
    ''' next, so only one is held at a time.
    ''' </summary>
    Private hallPlotGraphics As System.Drawing.Graphics

    Public Sub ReActivate() Implements IActivate.ReActivate
        ' Runs the form's Activated handler code, with Nothing as the event arguments.
        TunePhase_Activated(Me, Nothing)

    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        ' Runs the full Deactivate cleanup: it cancels a running task, clears the flag and stops
        ' heartbeat recording.
        TunePhase_Deactivate(Me, Nothing)

    End Sub

#Region "Initialize Form"

    Public Sub Initialize() Implements IActivate.Initialize

        ' tcHall starts hidden on tab 0. Only the tab-1 branch of the redraw path makes it
        ' visible.
        ModuleCrossThreads.tabControlSelectedIndexSet(tcHall, 0)
        ModuleCrossThreads.ControlVisible(tcHall, False)

        ModuleCrossThreads.tabControlSelectedIndexSet(tcMode, 0)
        ModuleCrossThreads.ComboBoxSelectedIndex(Me.cbbPhasingMode, 0)

        ModuleCrossThreads.ControlText(Me.pbAutoPhase, "")
        ModuleCrossThreads.XpProgressBarColorBarBorder(Me.pbAutoPhase, System.Drawing.Color.Blue)
        ModuleCrossThreads.XpProgressBarPosition(Me.pbAutoPhase, 0, False)
        ModuleCrossThreads.ControlText(Me.pbPhaseFind, "")
        ModuleCrossThreads.XpProgressBarPosition(Me.pbPhaseFind, 0, False)

        ' Disposes the buffer that Load allocated, so calling this before Load would fail on
        ' Nothing. The grid is then drawn into the new buffer and rendered.
        plotBuffer.Dispose()
        plotBuffer = currentContext.Allocate(pnlPlot.CreateGraphics(), pnlPlot.ClientRectangle)
        drawGrid(plotBuffer.Graphics)
        plotBuffer.Render()

        ' Empties the collected samples and resets all eight HallEdge slots, so a session starts
        ' clean.
        PhasingDataList.Clear()
        '-- HallEdge initialize
        For i As Int32 = 0 To HallEdgeArray.Length - 1 Step 1
           HallEdgeArray(i).initialize()
        Next
    End Sub

#End Region

    Private Sub TunePhase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' (7) is the upper bound, so there are eight edges with indices 0 to 7, each built with
        ' its own index.
        HallEdgeArray = New HallEdge(7) {}
        For i As Int32 = 0 To (HallEdgeArray.Length - 1) Step 1
            HallEdgeArray(i) = New HallEdge(i)
            HallEdgeArray(i).initialize()
        Next

        ' The order of these 18 boxes fixes the index that txtH_Array_MouseDoubleClick(i) receives
        ' when the boxes are bound below, so it must stay in step with that loop.
        txtH_Array = New TextBox() {txtH11, txtH13, txtH31, txtH33, txtH32, txtH23, txtH22, txtH26, txtH62, txtH66, txtH64, txtH46, txtH44, txtH45, txtH54, txtH55, txtH51, txtH15}
        plotBuffer = currentContext.Allocate(pnlPlot.CreateGraphics(), pnlPlot.ClientRectangle)

        'AUTO PHASING
        ModuleTextBoxValidator.TextBoxBinder(txtAutoPhaseTestCurrent, Nothing, False, False, 0, 100, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtAutoPhaseTestTime, Nothing, False, False, 1, 65535, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtCycleMargin, Nothing, False, False, 0, 100, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtThetaSweepVelocity, Nothing, False, False, 1, 100, , "NaN", False)
        'Phase FInd Form

        'TW-A ABS ENCODER ST ZERO OFF SET
        ModuleTextBoxValidator.TextBoxBinder(txtPhaseFindTestCurrent, Sub() txtPhaseFindTestCurrent_TextChanged(), False, False, 0, 100, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtPhaseFindTestTime, Sub() txtPhaseFindTestTime_TextChanged(), False, False, ComLib.ODList.TWM_P2P_TEST_TIME, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAAbsEncSTZeroOffset, Sub() txtTWAAbsEncSTZeroOffset_TextChanged(), True, False, ComLib.ODList.TWA_ABS_ENC_ST_ZERO_OFF_SET, , "NaN", False)

        '實際比例
        ModuleTextBoxValidator.TextBoxBinder(txtSinCosRatio, Sub() txtSinCosRatio_TextChanged(), False, False, 1, 65535, , "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtSinCosOffset, Sub() txtSinCosOffset_TextChanged(), True, True, ComLib.ODList.TWM_SIN_COS_OFFSET_REAL, , "NaN", False)

        For i As Int32 = 0 To 17 Step 1
            ' Each edge angle is limited to 0 to 6.2831852, which is one turn in radians (about
            ' 2π). Each callback keeps its own copy of the index, as the loop variable is shared.
            Dim idx As Int32 = i
            ModuleTextBoxValidator.TextBoxBinder(txtH_Array(i), Sub() txtH_Array_MouseDoubleClick(idx), False, True, 0, 6.2831852, , "NaN", False)
        Next

        ModuleCrossThreads.tcHideTitle(tcMode)
        ' Clipping the tab control to one page's bounds cuts off the header strip, so pages change
        ' only from code, such as the phasing-mode combo.
        tcMode.Region = New Region(tpFZ.Bounds)

    End Sub

    Private Sub TunePhase_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate

        ' A run counts as active when its cancel button is first in the panel's Controls
        ' collection, which is the front of the z-order. Start sends its own button back, which
        ' exposes Cancel. The auto-phasing check comes first, so at most one task is cancelled.
        If (pnlAutoPhase.Controls(0).Equals(btnCancelAutoPhase)) Then
            CancelWorking(0)
        ElseIf (pnlPhaseFind.Controls(0).Equals(btnCancelPhaseFind)) Then
            CancelWorking(1)
        End If

        ' Stops manual collection and returns the manual buttons to their idle state.
        Call Interlocked.Exchange(PhasingOnFlag, False)

        ModuleCrossThreads.ControlEnabled(btnManualStart, True)
        ModuleCrossThreads.ControlEnabled(btnManualStop, False)
        ModuleCrossThreads.ControlEnabled(btnAutoSearchEdge, False)

        'Unusual case
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        ' The handler is removed before recording stops, so no further beat reaches this form.
        ModuleHeartBeat.StopRecording(500)
    End Sub

#Region "Common"

    Private Sub btnCancelAutoPhase_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelAutoPhase.Click
        ' Sending Cancel to the back brings Start forward again, and Deactivate reads that as
        ' idle.
        ModuleCrossThreads.ControlSendToBack(btnCancelAutoPhase)
        ModuleAutoPhase.StopAutoPhase(True)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub


    Private Sub btnStartPhaseFind_Click(sender As Object, e As System.EventArgs) Handles btnStartPhaseFind.Click

        ' Phase find is refused while the motor is operating.
        If ModuleMotorControl.motorOperationFlag() = True Then
            ModuleCrossThreads.ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        If cbbPhasingMode.SelectedItem = UNKNOWN Then
            ModuleCrossThreads.ShowWarning(Me, "Unknown phasing mode.", True, "Warning")
        Else
            ModuleCrossThreads.ControlSendToBack(btnStartPhaseFind)
            ' The status handler is attached on each start, and the running mode becomes PhaseFind
            ' only after the task starts.
            AddHandler ModulePhaseFind.PhaseFindStatus, AddressOf PhaseFindStatusHandler
            ModulePhaseFind.StartPhaseFindTask(True)
            Main.CurrentRunningMode = Main.MotorRunningMode.PhaseFind
        End If

    End Sub

    Private Sub btnCancelPhaseFind_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelPhaseFind.Click

        ModuleCrossThreads.ControlSendToBack(btnCancelPhaseFind)
        ModulePhaseFind.StopPhaseFind(True)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

#End Region


    Private Sub btnManualStart_Click(sender As System.Object, e As System.EventArgs) Handles btnManualStart.Click

        ' A second Start during collection is ignored.
        If PhasingOnFlag = True Then
            Exit Sub
        Else
            For i As Int32 = 0 To HallEdgeArray.Length - 1 Step 1
                HallEdgeArray(i).initialize()
            Next
            PhasingDataList.Clear()
            ' The old buffer and graphics are disposed before new ones are made, so repeated
            ' starts do not pile up undisposed GDI objects.
            plotBuffer.Dispose()

            If hallPlotGraphics IsNot Nothing Then hallPlotGraphics.Dispose()
            hallPlotGraphics = pnlPlot.CreateGraphics()
            plotBuffer = currentContext.Allocate(hallPlotGraphics, pnlPlot.ClientRectangle)
            drawGrid(plotBuffer.Graphics)
            plotBuffer.Render()


            ModuleCrossThreads.ControlEnabled(btnManualStart, False)
            ModuleCrossThreads.ControlEnabled(btnManualStop, True)
            ModuleCrossThreads.ControlEnabled(btnAutoApplyEdge, False)
            ModuleCrossThreads.ControlEnabled(btnAutoSearchEdge, False)
            ' The flag is raised last, after the edges, the list and the plot are reset and Apply
            ' and auto-search are disabled.
            Call Interlocked.Exchange(PhasingOnFlag, True)
        End If

    End Sub
    Private Sub btnManualStop_Click(sender As System.Object, e As System.EventArgs) Handles btnManualStop.Click
        ' Stop re-enables auto-search but leaves Apply disabled, as Start set it.
        ModuleCrossThreads.ControlEnabled(btnManualStart, True)
        ModuleCrossThreads.ControlEnabled(btnManualStop, False)
        ModuleCrossThreads.ControlEnabled(btnAutoSearchEdge, True)
        Call Interlocked.Exchange(PhasingOnFlag, False)

    End Sub

    Private Sub btnAutoSearchEdge_Click(sender As System.Object, e As System.EventArgs) Handles btnAutoSearchEdge.Click

        If PhasingOnFlag = False Then
            ' -1 is passed as the paint mark, so on tab 1 it replaces lastChooseType.
            tcHall_SelectedIndexChanged(tcHall, Nothing, -1)
        End If

    End Sub

    Private Sub btnAutoApplyEdge_Click(sender As System.Object, e As System.EventArgs) Handles btnAutoApplyEdge.Click
        '20150406 FW0.75 add default value
        If EdgeDic.Count <> 12 Then
            ModuleDebug.DBG("Count error", True)
            'reset value before here
            Exit Sub

        Else

            ' Every ODList value from TW00 to TW77 is set to -1 first, so any register that
            ' EdgeDic does not fill keeps that value.
            For a As ComLib.ODList = ComLib.ODList.TW00 To ComLib.ODList.TW77
                agent.Write(a, -1, False)
            Next

        End If

        ' Each key holds two Hall digits split on "t", and the digits are put in ascending order
        ' so that both directions give one pair. For example, "3t1" splits into "3" and "1"; "3"
        ' <= "1" is false, giving "13", so the value goes to TW13 and TW31. Six same-digit pairs
        ' plus six mixed pairs written twice fill 18 registers, matching the 18 txtH_Array boxes.
        For cnt = 0 To EdgeDic.Count - 1
            Dim EdgeDirection As String() = EdgeDic.Keys(cnt).Split("t")
            Dim EdgeDirectionOK As Object
            EdgeDirectionOK = IIf(EdgeDirection(0) <= EdgeDirection(1), EdgeDirection(0) _
                & EdgeDirection(1), EdgeDirection(1) & EdgeDirection(0))

            ' A pair not listed here is skipped, and its registers keep -1.
            If EdgeDirectionOK = "11" Then
                agent.Write(ComLib.ODList.TW11, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "13" Then
                agent.Write(ComLib.ODList.TW13, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW31, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "15" Then
                agent.Write(ComLib.ODList.TW15, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW51, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "22" Then
                agent.Write(ComLib.ODList.TW22, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "23" Then
                agent.Write(ComLib.ODList.TW23, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW32, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "26" Then
                agent.Write(ComLib.ODList.TW26, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW62, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "33" Then
                agent.Write(ComLib.ODList.TW33, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "44" Then
                agent.Write(ComLib.ODList.TW44, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "45" Then
                agent.Write(ComLib.ODList.TW45, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW54, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "46" Then
                agent.Write(ComLib.ODList.TW46, EdgeDic.Values(cnt), False)
                agent.Write(ComLib.ODList.TW64, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "55" Then
                agent.Write(ComLib.ODList.TW55, EdgeDic.Values(cnt), False)
            ElseIf EdgeDirectionOK = "66" Then
                agent.Write(ComLib.ODList.TW66, EdgeDic.Values(cnt), False)
            End If
        Next
    End Sub

#Region "Set Unknow mode -> tpUnknown"
    '---------------------------------------------------------------------
    ' Description  : Selection change.
    '---------------------------------------------------------------------
    Private Sub cbbPhasingMode_SelectionChangeCommitted(ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles cbbPhasingMode.SelectionChangeCommitted

        ' Without a connection the selection changes nothing: no write and no page switch.
        If Not agent.IsConnected Then
            Exit Sub
        End If

        Dim cb As System.Windows.Forms.ComboBox = CType(sender, System.Windows.Forms.ComboBox)
        ' The last tcMode page is for the unknown mode. Every other combo index opens the page
        ' with the same index.
        If cb.SelectedItem = UNKNOWN Then

            ModuleCrossThreads.tabControlSelectedIndexSet(tcMode, tcMode.TabCount - 1)
        Else

            ' While the motor operates, the new mode is neither written to IG nor shown, so the
            ' combo can differ from the page.
            If Not ModuleMotorControl.motorOperationFlag() Then
                agent.Write(ComLib.ODList.IG, cb.SelectedIndex, False)
                ModuleCrossThreads.tabControlSelectedIndexSet(tcMode, cb.SelectedIndex)
            End If

        End If
    End Sub
#End Region

#Region "tcHall "

    ''' <summary>
    ''' paintMark defaults to -2, which keeps the previous lastChooseType. Any other value, such as
    ''' -1 from auto-search or a clicked X pixel, replaces it. For example, a click at X = 120 on
    ''' tab 1 with data stores 120, and a later plain tab switch passes -2 and draws with 120 again.
    ''' </summary>
    Private Sub tcHall_SelectedIndexChanged(sender As System.Object, e As System.EventArgs, Optional paintMark As Int16 = -2) Handles tcHall.SelectedIndexChanged
        Dim tc As System.Windows.Forms.TabControl = CType(sender, System.Windows.Forms.TabControl)

        ' Tab 0 refreshes the hexagon. Only tab 1 rebuilds and renders the plot.
        If ModuleCrossThreads.tabControlSelectedIndex(tc) = 0 Then
            updateHexagon()
        ElseIf ModuleCrossThreads.tabControlSelectedIndex(tc) = 1 Then

            plotBuffer.Dispose()
            If hallPlotGraphics IsNot Nothing Then hallPlotGraphics.Dispose()
            hallPlotGraphics = pnlPlot.CreateGraphics()
            plotBuffer = currentContext.Allocate(hallPlotGraphics, pnlPlot.ClientRectangle)
            drawGrid(plotBuffer.Graphics)

            ModuleCrossThreads.ControlText(txtManualXValue, "")
            ModuleCrossThreads.ControlVisible(tcHall, True)
            ' With no samples only the grid is rendered, and lastChooseType is left unchanged.
            If PhasingDataList.Count <= 0 Then
            Else
                If paintMark <> -2 Then
                    lastChooseType = paintMark
                End If
                drawPoint(plotBuffer.Graphics, Nothing, CShort(lastChooseType))
            End If
            plotBuffer.Render()

        End If
    End Sub


    Private Sub pnlPlot_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlPlot.MouseDown
        ' Clicks during collection are ignored. A left click when stopped passes its X coordinate
        ' as the paint mark, narrowed to Int16.
        If PhasingOnFlag Then
            'do nothing
        Else

            If e.Button = MouseButtons.Left Then
                tcHall_SelectedIndexChanged(tcHall, Nothing, e.Location.X)
            End If
        End If
    End Sub

#End Region

End Class
