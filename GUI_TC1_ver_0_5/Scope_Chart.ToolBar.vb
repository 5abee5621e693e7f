' Handles the toolbar of the scope window and draws the background DFT results. The scope toggle
' flips Scope_On_Flag, locks or unlocks zoom, marker and axis-type controls, and starts or cancels
' bwDFT while the FFT view is selected. The zoom, marker and reset handlers stop a Normal-mode
' scope by clearing the flag directly. The painting-type menu brings the matching panel to the
' front and opens the statistics window. The worker's completion handler binds up to eight spectra
' to chartDFT under a lock on that chart, using the shared X_Real samples and Chart_P interval to
' fill the window-size label.
Option Explicit On
Imports GUI_TC1_ver_0_5.Scope
Imports GUI_TC1_ver_0_5.ModuleDFT
Imports System.ComponentModel
Imports System.Threading

Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Back up Chart X Axis MAX & MIN

#End Region
    ''' <summary>
    ''' bwDFT is started only from these UI click handlers, so this runs on the UI thread and may
    ''' touch controls directly. An error or a cancel only sets the progress text; e.Result is read
    ''' only in the success branch.
    ''' </summary>
    Private Sub bwDFT_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwDFT.RunWorkerCompleted
        ' Any other code that locks chartDFT cannot change the series while they are rebound here.
        SyncLock chartDFT
            If e.Error IsNot Nothing Then
                'Error State!
                pbDFT.Text = "Error"
                FDBG("FFT computing error." + ControlChars.NewLine + e.Error.ToString, True)

            ElseIf e.Cancelled Then
                pbDFT.Text = "Cancelled"
            Else
                Try
                    DBG("FFT Complete:" + Date.Now.ToString, True)
                    ' The worker is expected to return one entry per series; Nothing hides the
                    ' chart below.
                    Dim DFT_ShowData As List(Of ModuleDFT.ShowData_Type) = e.Result
                    Dim SeriesPointCount As Integer = 0
                    If Not IsNothing(DFT_ShowData) Then
                        ' Item(i) is read here before the Count test in the ElseIf, so a list
                        ' shorter than eight raises an exception that the Catch reports as a
                        ' plotting error.
                        For i As Integer = 0 To 7
                            If IsNothing(DFT_ShowData.Item(i).Abs) OrElse IsNothing(DFT_ShowData.Item(i).Freq) Then
                                chartDFT.Series(i).Points.Clear()
                            ElseIf i <= DFT_ShowData.Count - 1 AndAlso (DFT_ShowData(i).Abs.Min > 0 AndAlso DFT_ShowData(i).Freq.Min > 0) Then
                                If chartDFT.Series(i).Enabled Then
                                    ' This counts enabled series that were rebound, not points; a
                                    ' positive spectrum on a disabled series still updates the
                                    ' label but leaves its old points.
                                    SeriesPointCount += 1
                                    chartDFT.Series(i).Points.Clear()
                                    chartDFT.Series(i).Points.DataBindXY(DFT_ShowData(i).Freq, DFT_ShowData(i).Abs)
                                End If
                                ' With both markers set, the label shows how many samples lie
                                ' between A and B, plus the two marker values ordered low to high.
                                ' The And operator evaluates both tests even when the first fails.
                                If Not String.IsNullOrEmpty(lblAX.Text) And Not String.IsNullOrEmpty(lblBX.Text) Then
                                    lblWindowSize.Text = "Sample Count: " & countX(Convert.ToDouble(lblAX.Text), Convert.ToDouble(lblBX.Text)) & ",  Interval(ms): " & IIf(Convert.ToDouble(lblAX.Text) < Convert.ToDouble(lblBX.Text), lblAX.Text, lblBX.Text) & " ~ " & IIf(Convert.ToDouble(lblAX.Text) > Convert.ToDouble(lblBX.Text), lblAX.Text, lblBX.Text)
                                Else
                                    ' Without markers, the whole buffer of series i is described:
                                    ' for indices 100..199 and an Interval of 0.5 this gives
                                    ' "Sample Count: 100, Interval(ms): 50 ~ 99.5".
                                    lblWindowSize.Text = "Sample Count: " & X_Real(i).Count & ",  Interval(ms): " & Math.Round(X_Real(i)(0) * Chart_P.Xaxis.Interval, 2) & " ~ " & Math.Round(X_Real(i)(X_Real(i).Count - 1) * Chart_P.Xaxis.Interval, 2)
                                End If
                                DBG("SeriesPointCount = " & chartDFT.Series(i).Points.Count, True)
                            Else
                                chartDFT.Series(i).Points.Clear()
                                lblWindowSize.Text = " illegal data!! "
                                FDBG("Abs.Min < 0 or Freq.Min < 0", True)
                            End If
                        Next
                        ' The chart is shown once at least one enabled series was bound, or while
                        ' the Y maximum is still 0.
                        If SeriesPointCount > 0 OrElse chartDFT.ChartAreas(0).AxisY.Maximum = 0 Then
                            chartDFT.Visible = True
                            If chkFFTYAutoScale.Checked Then
                                ' Setting both limits to NaN returns the axis to automatic
                                ' scaling. RecalculateAxesScale then computes real limits, which
                                ' are copied into the text boxes with up to seven decimals.
                                chartDFT.ChartAreas(0).AxisY.Minimum = Double.NaN
                                chartDFT.ChartAreas(0).AxisY.Maximum = Double.NaN
                                chartDFT.ChartAreas(0).RecalculateAxesScale()
                                txtFFTYMin.Text = chartDFT.ChartAreas(0).AxisY.Minimum.ToString("0.#######")
                                txtFFTYMax.Text = chartDFT.ChartAreas(0).AxisY.Maximum.ToString("0.#######")
                                ' E1 shows Y labels in scientific notation with one decimal.
                                chartDFT.ChartAreas(0).AxisY.LabelStyle.Format = "E1"
                            End If
                        End If
                    Else
                        chartDFT.Visible = False
                        lblWindowSize.Text = " illegal data!! "
                    End If
                Catch ex As Exception
                    ' Only the stack trace is logged, not the exception message.
                    FDBG("Plotting FFT error." + ControlChars.NewLine + ex.StackTrace, True)
                End Try
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Counts the samples of channel activateXCH whose time (index × Interval) lies strictly
    ''' between the two bounds; reversed bounds are swapped first. Example with indices 0..9,
    ''' Interval 1 and bounds 2.5 and 6.5: start is 3, end is 6, and the result is 4. activateXCH
    ''' must be a valid channel index.
    ''' </summary>
    Private Function countX(ByVal min As Single, ByVal max As Single)
        Dim startInx As Integer = 0, endInx As Integer = 0
        Dim temp As Single
        If min > max Then
            temp = max
            max = min
            min = temp
        End If
        ' Finds the first sample after the lower bound; if none is found, startInx stays 0.
        For i As Integer = 0 To X_Real(activateXCH).Count - 1
            If X_Real(activateXCH)(i) * Chart_P.Xaxis.Interval > min Then
                startInx = i
                Exit For
            End If
        Next
        ' Scanning backward finds the last sample before the upper bound; if none is found, endInx
        ' stays 0.
        For i As Integer = X_Real(activateXCH).Count - 1 To 0 Step -1
            If X_Real(activateXCH)(i) * Chart_P.Xaxis.Interval < max Then
                endInx = i
                Exit For
            End If
        Next
        ' If the bounds fall between two neighbouring samples, start passes end and the count
        ' comes out 0 or less.
        Return endInx - startInx + 1
    End Function

#Region "ToolStrip"

    ''' <summary>
    ''' The button text holds the state: "&lt;" means the left panel is shown, "&gt;" means it is
    ''' collapsed. Any other text leaves the panel unchanged.
    ''' </summary>
    Private Sub btnClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClip.Click
        With Me.btnClip
            If .Text = "<" Then
                .Text = ">"
                scSub.Panel1Collapsed = True
            ElseIf .Text = ">" Then
                scSub.Panel1Collapsed = False
                .Text = "<"
            End If
        End With
    End Sub
    Private Sub tsbScope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, Optional ByVal NormalDone As Boolean = False) Handles tsbScope.Click
        ' Flips the running state that the rest of this handler and the other toolbar handlers
        ' read.
        Interlocked.Exchange(Scope_On_Flag, Not Scope_On_Flag)

        tsbScope.Image = IIf(Scope_On_Flag = False, My.Resources.ScopeOFF, My.Resources.ScopeON)
        tsbScope.ToolTipText = IIf(Scope_On_Flag = False, "Turn Scope ON", "Turn Scope OFF")
        ' While the scope runs, zoom, markers and axis type are locked, and zoom is unchecked so
        ' no zoom mode stays active.
        tsbZoom.Enabled = Not (Scope_On_Flag)
        If Not tsbZoom.Enabled Then tsbZoom.Checked = False
        tsbResetZoom.Enabled = Not (Scope_On_Flag)
        tsbMarkA.Enabled = Not (Scope_On_Flag)
        tsbMarkB.Enabled = Not (Scope_On_Flag)
        tsbClearMark.Enabled = Not (Scope_On_Flag)
        Me.tscbXAxisType.Enabled = Not (Scope_On_Flag)
        Me.tscbYAxisType.Enabled = Not (Scope_On_Flag)
        ' The DFT worker runs only while the FFT view is checked and the scope is on; in every
        ' other case a busy worker is asked to cancel.
        If tsmiFFT.Checked Then
            If Scope_On_Flag AndAlso Not bwDFT.IsBusy Then
                bwDFT.RunWorkerAsync()
            ElseIf bwDFT.IsBusy Then
                bwDFT.CancelAsync()
            End If
        ElseIf bwDFT.IsBusy Then
            bwDFT.CancelAsync()
        End If

        ' Starting the scope clears zoom and markers and forces X auto-scale. If tempStore is set,
        ' the saved channel panel and chart parameters are restored once and PlotXY is detached
        ' from Scope.PlotXY.
        If Scope_On_Flag Then
            resetZoom()
            markClear()
            chkXAutoScale.Checked = True    'X Axis Auto Scale must be checked 
            Interlocked.Exchange(tsbHasTurnedOnFlag, False)
            If tempStore Then
                tempStore = False
                Set_ChannelPanel(tempChannelP)
                RemoveHandler Scope.PlotXY, AddressOf PlotXY
                Set_ChartParam(tempChartP)
            End If

        ElseIf Chart_P.Xaxis.Rolling = Scope_Type.Scroll Then
            chkXAutoScale.Checked = False
            ' With no active channel (-1) or no samples, the handler returns here and the
            ' NormalDone block below is skipped.
            If activateXCH = -1 OrElse X_Real(activateXCH).Count <= 0 Then Exit Sub
            txtXMin.Text = X_Real(activateXCH)(0) * Chart_P.Xaxis.Interval
            txtXMax.Text = X_Real(activateXCH).Last * Chart_P.Xaxis.Interval
            Chart_P.Xaxis.Xmin = X_Real(activateXCH)(0)
            Chart_P.Xaxis.Xmax = X_Real(activateXCH).Last
            Me.Invalidate()
        End If
        ' NormalDone can only be passed by a direct call, because the Click event uses the default
        ' False. It forces the ON state whatever the toggle above produced.
        If NormalDone Then
            Interlocked.Exchange(tsbHasTurnedOnFlag, True)
            tsbScope.Image = My.Resources.ScopeON
            tsbScope.ToolTipText = "Turn Scope OFF"
            Interlocked.Exchange(Scope_On_Flag, True)
        End If


    End Sub
    ''' <summary>
    ''' Clearing tempStore stops the next scope start from restoring the saved panel and chart
    ''' parameters.
    ''' </summary>
    Private Sub scopeStop()
        tempStore = False
    End Sub

    Private Sub tsbZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoom.Click
        ' In Normal rolling mode, any zoom or marker action stops the scope by clearing the flag
        ' and icon directly, without the control locking done in tsbScope_Click.
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            tsbScope.Image = My.Resources.ScopeOFF
            tsbScope.ToolTipText = "Turn Scope ON"
            Scope_On_Flag = False
        End If
        Dim tempTSB As ToolStripButton = CType(sender, ToolStripButton)
        ' Checked is toggled by hand; zoom, marker A and marker B are kept mutually exclusive.
        tempTSB.Checked = Not tempTSB.Checked
        If tempTSB.Checked Then
            tsbMarkA.Checked = False
            tsbMarkB.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Runs for every Checked change, including the ones set by the marker and scope handlers, so
    ''' the icon always follows the state.
    ''' </summary>
    Private Sub tsbZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbZoom.CheckedChanged
        Dim tempTSB As ToolStripButton = CType(sender, ToolStripButton)
        With tempTSB
            Dim tempFlag As Boolean = .Checked
            tsbZoom.Image = IIf(tempFlag, My.Resources.ZoomON, My.Resources.ZoomOFF)
            tsbZoom.ToolTipText = IIf(tempFlag, "Zoom OFF", "Zoom ON")
        End With
    End Sub
    Private Sub tsbResetZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbResetZoom.Click
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            tsbScope.Image = My.Resources.ScopeOFF
            tsbScope.ToolTipText = "Turn Scope ON"
            Scope_On_Flag = False
        End If
        If tsmiFFT.Checked Then
            ' Each ZoomReset call is repeated until IsZoomed is False, so every stacked zoom level
            ' on the FFT axes is undone.
            Do While chartDFT.ChartAreas(0).AxisX.ScaleView.IsZoomed
                chartDFT.ChartAreas(0).AxisX.ScaleView.ZoomReset()
            Loop
            Do While chartDFT.ChartAreas(0).AxisY.ScaleView.IsZoomed
                chartDFT.ChartAreas(0).AxisY.ScaleView.ZoomReset()
            Loop
        Else
            ' In the time-domain views, a reset also returns both axes to auto-scale.
            chkYAutoScale.Checked = True
            chkXAutoScale.Checked = True
            resetZoom()
        End If
        Me.Invalidate()
    End Sub
    Private Sub tsbMarkA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMarkA.Click
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            tsbScope.Image = My.Resources.ScopeOFF
            tsbScope.ToolTipText = "Turn Scope ON"
            Scope_On_Flag = False
        End If
        Dim tempTSB As ToolStripButton = CType(sender, ToolStripButton)
        tempTSB.Checked = Not tempTSB.Checked
        If tempTSB.Checked Then
            tsbZoom.Checked = False
            tsbMarkB.Checked = False
        End If
    End Sub
    Private Sub tsbMarkB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMarkB.Click
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            tsbScope.Image = My.Resources.ScopeOFF
            tsbScope.ToolTipText = "Turn Scope ON"
            Scope_On_Flag = False
        End If
        Dim tempTSB As ToolStripButton = CType(sender, ToolStripButton)
        tempTSB.Checked = Not tempTSB.Checked
        If tempTSB.Checked Then
            tsbZoom.Checked = False
            tsbMarkA.Checked = False
        End If
    End Sub
    Private Sub tsbClearMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearMark.Click
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            tsbScope.Image = My.Resources.ScopeOFF
            tsbScope.ToolTipText = "Turn Scope ON"
            Scope_On_Flag = False
        End If
        markClear()
        Me.Invalidate()
    End Sub

    Private Sub tsbPaintingType_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPaintingType.ButtonClick
        tsbPaintingType.ShowDropDown()
    End Sub

    ''' <summary>
    ''' One handler serves four menu items. A view item is checked alone, like a radio button.
    ''' Statistics leaves the checks as they are, so the current view's panel is brought forward
    ''' again.
    ''' </summary>
    Private Sub tsmiNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStatistics.Click, tsmiPlotXY.Click, tsmiNormal.Click, tsmiFFT.Click
        For Each tempTsmi As ToolStripMenuItem In tsbPaintingType.DropDownItems
            ' Because this test sits inside the For Each, the statistics block runs once per
            ' drop-down item, rebuilding the grid each time.
            If sender.Name <> "tsmiStatistics" Then
                tempTsmi.Checked = IIf(sender.Equals(tempTsmi), True, False)
            Else
                ' A statistics window titled for another scope form is closed so that it can be
                ' reopened for this one.
                If Statistics.Visible AndAlso Statistics.Text.IndexOf(Me.Text) = -1 Then
                    Statistics.Close()
                End If
                If Statistics.Visible = False Then
                    ' The title gets an A←→B suffix when both markers are set.
                    If Not String.IsNullOrEmpty(lblAX.Text) And Not String.IsNullOrEmpty(lblBX.Text) Then
                        Statistics.Text = Me.Text & " [A←→B]"
                    Else
                        Statistics.Text = Me.Text
                    End If
                    Statistics.Show()
                End If
                Statistics.dgvStatistics.Rows.Clear()
                Dim useYellow As Boolean = True
                ' One row is added per CtrlPanel entry, starting from a clone of emptyColumns with
                ' the channel name first. "ChOff" rows are hidden and do not advance the colour
                ' alternation, so visible rows alternate light blue and white.
                For i As Integer = 0 To CtrlPanel.Count - 1
                    Dim objRows As Object() = emptyColumns.Clone
                    objRows(0) = CtrlPanel(i).Ch_Name
                    Statistics.dgvStatistics.Rows.Add(objRows)
                    Dim isChOff As Boolean = objRows(0) = "ChOff"
                    Statistics.dgvStatistics.Rows(i).Visible = Not isChOff
                    If Not isChOff Then
                        Statistics.dgvStatistics.Rows(i).DefaultCellStyle.BackColor = IIf(useYellow, Color.LightBlue, Color.White)
                        useYellow = Not useYellow
                    End If
                Next
                Statistics.BringToFront()
            End If
            ' For the checked view, the padding and splitter are reset and its panel and axis
            ' controls are raised above the overlapping ones.
            If tempTsmi.Checked Then
                drawingPadding = New Padding
                With drawingPadding
                    .Left = 60
                    .Top = 20
                    .Bottom = 30
                    .Right = 20
                End With
                scSub.SplitterDistance = 350
                Select Case tempTsmi.Name
                    Case "tsmiNormal"
                        tsmiStatistics.Enabled = True
                        ' Leaving the FFT view cancels a running worker; entering it starts the
                        ' worker only if the scope is on and the worker is idle.
                        If bwDFT.IsBusy Then bwDFT.CancelAsync()
                        pnlNormal.BringToFront()
                        chkXAutoScale.BringToFront()
                        lblAY.ResetText()
                        lblBY.ResetText()
                        lblDeltaY.ResetText()
                        txtXMin.BringToFront()
                        txtXMax.BringToFront()
                    Case "tsmiNewType"
                    Case "tsmiFFT"
                        pnlFFT.BringToFront()
                        chkXAutoScale.BringToFront()
                        lblAY.ResetText()
                        lblBY.ResetText()
                        lblDeltaY.ResetText()
                        txtXMin.BringToFront()
                        txtXMax.BringToFront()
                        If Scope_On_Flag AndAlso Not bwDFT.IsBusy Then bwDFT.RunWorkerAsync()
                    Case "tsmiPlotXY"
                        If bwDFT.IsBusy Then bwDFT.CancelAsync()
                        pnlPlotXY.BringToFront()
                        chkXAutoScalePlotXY.BringToFront()
                        txtXMinPlotXY.BringToFront()
                        txtXMaxPlotXY.BringToFront()
                End Select
            End If
        Next
        Me.Invalidate()
    End Sub


    Private Sub tsmiFFT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFFT.CheckedChanged
        Dim tempTsmiFFT = CType(sender, ToolStripMenuItem)
        ' X auto-scale cannot be changed in FFT view. The Y range boxes and auto-scale check for
        ' the active view are brought in front of the other set.
        chkXAutoScale.Enabled = Not tempTsmiFFT.Checked
        If tempTsmiFFT.Checked Then
            txtFFTYMin.BringToFront()
            txtFFTYMax.BringToFront()
            chkFFTYAutoScale.BringToFront()
        Else
            txtYMin.BringToFront()
            txtYMax.BringToFront()
            chkYAutoScale.BringToFront()
        End If
    End Sub

    Private Sub tsbClearPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearPlot.Click
        ' -1 marks that no channel is active, which tsbScope_Click checks before reading X_Real.
        activateXCH = -1
        resetZoom()
        Plot_Clear()
        markClear()
        Set_ChannelPanel(tempChannelP)
        ' Both the plot parameters and the channel panel go back to the values saved in tempChartP
        ' and tempChannelP.
        Set_ChartParam(tempChartP)
        If bwDFT.IsBusy Then bwDFT.CancelAsync()
        For i As Integer = 0 To 7
            chartDFT.Series(i).Points.Clear()
        Next
        ' This puts the DFT X axis back to linear through tscbXAxisType_SelectedIndexChanged, when
        ' the index actually changes.
        tscbXAxisType.SelectedIndex = 0
        ' CancelAsync above only requests a stop, so IsBusy can still be True here; the restart is
        ' then skipped.
        If tsmiFFT.Checked AndAlso Scope_On_Flag AndAlso Not bwDFT.IsBusy Then bwDFT.RunWorkerAsync()
        Me.Invalidate()
    End Sub

    Private Sub tscXAxis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscXAxis.SelectedIndexChanged
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Index 0 gives a linear DFT X axis and index 1 a logarithmic one with a minor grid. A log
    ''' axis cannot show values of 0 or below; only strictly positive data reach chartDFT from the
    ''' completion handler.
    ''' </summary>
    Private Sub tscbXAxisType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscbXAxisType.SelectedIndexChanged
        Select Case tscbXAxisType.SelectedIndex
            Case 0
                chartDFT.ChartAreas(0).AxisX.IsLogarithmic = False
                chartDFT.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            Case 1
                chartDFT.ChartAreas(0).AxisX.IsLogarithmic = True
                chartDFT.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        End Select
    End Sub

    Private Sub tscbYAxisType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscbYAxisType.SelectedIndexChanged
        Select Case tscbYAxisType.SelectedIndex
            Case 0
                chartDFT.ChartAreas(0).AxisY.IsLogarithmic = False
                chartDFT.ChartAreas(0).AxisY.MinorGrid.Enabled = False
            Case 1
                chartDFT.ChartAreas(0).AxisY.IsLogarithmic = True
                chartDFT.ChartAreas(0).AxisY.MinorGrid.Enabled = True
        End Select
        Me.Invalidate()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Removes the selected bus rows.
        For Each removeRow As DataGridViewRow In dgvDigitalBus.SelectedRows
            dgvDigitalBus.Rows.Remove(removeRow)
        Next

        ' The channel Tag flags are then rebuilt from the rows that remain.
        For i As Integer = 0 To Chk_Channel.Count - 1
            Chk_Channel(i).Tag = False
        Next
        For i As Integer = 0 To dgvDigitalBus.Rows.Count - 1
            ' Rows are renumbered from 0, so deleting row 1 of rows 0,1,2 leaves 0,1. A channel is
            ' tagged True when its check-box text matches a row's second cell.
            dgvDigitalBus.Rows(i).Cells(0).Value = i
            For j As Integer = 0 To Chk_Channel.Count - 1
                If Chk_Channel(j).Text = dgvDigitalBus.Rows(i).Cells(1).Value Then
                    Chk_Channel(j).Tag = True
                    Exit For
                End If
            Next
        Next
        Me.Invalidate()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ' Emptying the bus leaves no channel assigned, so every Tag is reset.
        dgvDigitalBus.Rows.Clear()
        For i As Integer = 0 To Chk_Channel.Count - 1
            Chk_Channel(i).Tag = False
        Next
        Me.Invalidate()
    End Sub

    Private Sub SavetxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavetxtToolStripMenuItem.Click
        SaveFileDialog1.ShowDialog()
    End Sub

#End Region

#Region "Declaration"

#End Region


End Class
