' Drives a current-loop tuning window: loading binds its text boxes to parameters and key or text
' handlers, activation refreshes the top tab and subscribes to status events from the auto-tune,
' Bode plot and trace modules, and deactivation cancels the visible bottom tab's work and
' unsubscribes. The start and cancel buttons share the HitRecover flag. Each start or cancel sets
' it, any click made while it is set returns at once, and activation clears it.
' Main.CurrentRunningMode records which operation is running, and cancelWorking and the bottom-tab
' guard read it. Chart handlers redraw results, switch between cursor readout and zoom selection,
' and save results to semicolon-separated text files.
Imports System.IO.File
Imports System.Threading
Imports System.Threading.Tasks
Imports CSharpWin
Imports ComLib
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization



Partial Public Class TuneCurrent
    Inherits Form
    Implements IActivate


#Region "Load"
    ''' <summary>
    ''' Runs once when the form loads. The parameter boxes pass an ODList address to TextBoxBinder,
    ''' while the dead-time and frequency boxes use the overload that takes a TextChanged handler.
    ''' </summary>
    Private Sub TuneCurrent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbbWaveType.SelectedIndex = 0

        TextBoxBinder(txtCurKp, AddressOf txtCurKp_KeyPress, False, True, ODList.ADDR_314_D19_ANTI_WINDUP_CLAMPP_AX3, Nothing, "NaN", False)
        TextBoxBinder(txtCurKi, AddressOf txtCurKi_KeyPress, False, True, ODList.ADDR_315_D19_ANTI_WINDUP_CLAMPN_AX3, Nothing, "NaN", False)
        TextBoxBinder(txtCurKpRFF, AddressOf txtCurKpRFF_KeyPress, False, True, ODList.ADDR_316_D19_DDROOP_REG_AX3, Nothing, "NaN", False)
        TextBoxBinder(txtIFdbLPFCoeff, AddressOf txtIFdbLPFCoeff_KeyPress, False, True, 0, 1, Nothing, "NaN", False)
        TextBoxBinder(txtVDCLPFCoeff, AddressOf txtVDCLPFCoeff_KeyPress, False, True, ODList.ADDR60e0_Velocity_encoder_factor, Nothing, "NaN", False)
        TextBoxBinder(txtVIn0LPFCoeff, AddressOf txtVIn0LPFCoeff_KeyPress, False, True, ODList.ADDR60e1_Velocity_encoder_DP, Nothing, "NaN", False)
        TextBoxBinder(txtVIn0Offset, AddressOf txtVIn0Offset_KeyPress, False, True, ODList.ADDR60e2_Velocity_encoder_DN, Nothing, "NaN", False)
        TextBoxBinder(txtVIn1LPFCoeff, AddressOf txtVIn1LPFCoeff_KeyPress, False, True, ODList.ADDR60e3_Velocity_encoder_IP, Nothing, "NaN", False)
        TextBoxBinder(txtVIn1Offset, AddressOf txtVIn1Offset_KeyPress, False, True, ODList.ADDR60e4_Velocity_encoder_IN, Nothing, "NaN", False)

        TextBoxBinder(txtDeadTimeMag, AddressOf txtDeadTimeMag_KeyPress, AddressOf txtDeadTimeMag_TextChanged, False)
        TextBoxBinder(txtDeadTimeThrld, AddressOf txtDeadTimeThrld_KeyPress, AddressOf txtDeadTimeThrld_TextChanged, False)
        TextBoxBinder(txtNLfactor, AddressOf txtNLfactor_KeyPress, AddressOf txtNLfactor_TextChanged, False)

        ' The test-current boxes hold percentages, because the start handlers divide their text by
        ' 100.
        TextBoxBinder(txtATTC, Nothing, False, False, 0, 100, Nothing, "NaN", False)

        TextBoxBinder(txtFRTC, Nothing, False, False, 0, 100, Nothing, "NaN", False)
        TextBoxBinder(txtTRTC, Nothing, False, False, 0, 100, Nothing, "NaN", False)

        TextBoxBinder(txtATFS, Nothing, AddressOf txtATFS_TextChanged, False)
        TextBoxBinder(txtATFE, Nothing, AddressOf txtATFE_TextChanged, False)

        TextBoxBinder(txtFRFS, Nothing, AddressOf txtFRFS_TextChanged, False)
        TextBoxBinder(txtFRFE, Nothing, AddressOf txtFRFE_TextChanged, False)

        TextBoxBinder(txtTRFrequency, Nothing, AddressOf txtTRFrequency_TextChanged, False)

    End Sub
#End Region

#Region "Activate"
    ''' <summary>
    ''' When disconnected and offlineEmptyCheck is true, the top tabs' text is cleared and nothing
    ''' is subscribed. In every other case the form reloads the selected top tab and rewires the
    ''' module events.
    ''' </summary>
    Private Sub TuneCurrent_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If (agent.IsConnected) Then
        ElseIf (offlineEmptyCheck()) Then
            ControlTextClear(tcTop)
            Return
        End If

        ' Pending requests are cleared before the refresh below issues new reads for the selected
        ' top tab.
        clearRequestAndReceive()
        tcTop_SelectedIndexChanged(tcTop, Nothing)

        ' Clearing HitRecover lets the start and cancel buttons respond again after the form was
        ' away.
        Interlocked.Exchange(HitRecover, False)

        ' Handlers are removed before being added so that repeated activations leave each one
        ' subscribed once. RemoveHandler does nothing for a delegate that is not subscribed.
        RemoveHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHandler
        RemoveHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler

        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D

        AddHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        AddHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHandler
        AddHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler

        AddHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
    End Sub

    ''' <summary>
    ''' Stops whatever runs on the visible bottom tab, then unsubscribes so module events no longer
    ''' update this form while it is inactive.
    ''' </summary>
    Private Sub TuneCurrent_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        cancelWorking(tabControlSelectedTab(tcBottom))
        RemoveHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHandler
        RemoveHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler

        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
    End Sub

#End Region

#Region "Selected Index Changed"
    ''' <summary>
    ''' Activated calls this with a Nothing event argument. Only sender is read, so that call is
    ''' harmless.
    ''' </summary>
    Private Sub tcTop_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcTop.SelectedIndexChanged
        If (Not agent.IsConnected) Then
            If (offlineEmptyCheck()) Then
                Return
            End If
        End If

        ' Only the current-loop and advanced-option pages reload values, and other pages are left
        ' as they are.
        Dim tc As TabControl = sender
        Dim tp As TabPage = tabControlSelectedTab(tc)

        If (tp.Equals(tpCurrentLoop)) Then
            Call updateCurrentLoop()
        ElseIf (tp.Equals(tpAdvancedOption)) Then
            Call updateAdvancedOption()
        End If
    End Sub

    ''' <summary>
    ''' The running modes from CurrentTune to CurrentTrace form a range. While one of them is
    ''' active, leaving the current bottom tab needs the user's OK. The switch is cancelled
    ''' otherwise, and the running operation is not stopped here.
    ''' </summary>
    Private Sub tcBottom_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tcBottom.Selecting
        Dim tc As TabControl = sender
        If (Main.CurrentRunningMode >= Main.MotorRunningMode.CurrentTune AndAlso Main.CurrentRunningMode <= Main.MotorRunningMode.CurrentTrace) Then
            Dim ans As DialogResult
            MyWarning.SetMessage(Main.WarningStr_QuitActionGoTabpage, "Warning", False)
            ans = MyWarning.ShowDialog(Me)
            If (ans = DialogResult.OK) Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "Collapse Left/Right Hand Side"

    ''' <summary>
    ''' Both collapse buttons share this handler, so the sender decides the state. The left button
    ''' hides Panel1 and shows the right button, and the right button reverses this.
    ''' </summary>
    Private Sub btnCollapseToLeft_Click(sender As Object, e As EventArgs) Handles btnCollapseToLeft.Click, btnCollapseToRight.Click
        Dim expandState As Boolean = sender.Equals(btnCollapseToLeft)
        spc.Panel1Collapsed = expandState
        btnCollapseToLeft.Visible = Not expandState
        btnCollapseToRight.Visible = expandState
    End Sub

#End Region

#Region "Auto Tune"
    ''' <summary>
    ''' Refuses to start while the motor is running or while another start or cancel is in progress,
    ''' flagged by HitRecover.
    ''' </summary>
    Private Sub btnStartTune_Click(sender As Object, e As EventArgs) Handles btnStartTune.Click
        Dim isRunning As Boolean

        isRunning = motorOperationFlag()

        If (isRunning) Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Return
        End If

        If (HitRecover) Then
            Return
        End If
        Interlocked.Exchange(HitRecover, True)

        enableControls(False)

        ' Sending the start button back brings the cancel button to the front of its panel.
        ' cancelWorking later reads that as the sign that tuning is running.
        ControlSendToBack(btnStartTune)
        ControlEnabled(btnCancelTune, False)
        ControlVisible(pnlPhaseBalance, False)

        ControlText(pbAT, "")
        XpProgressBarColorBarBorder(pbAT, Color.Blue)

        Dim atParam = New AutoTuneParam
        atParam.LoopLevel = LoopLevelMode.Current
        ' The percent box becomes a fraction, so 50 gives 0.5. CDbl throws on text that is not
        ' numeric.
        atParam.SetPoint = CDbl(txtATTC.Text) / 100
        atParam.FreqStart = txtATFS.Text
        atParam.FreqEnd = txtATFE.Text
        ' The track bar value is scaled the same way, so 75 gives a gain hardness of 0.75.
        atParam.GainHardness = CDbl(tbAT.Value) / 100
        atParam.DPLim = 0
        atParam.VelLim = 0
        atParam.AccLim = 0

        Call StartAutoTuneTask(atParam)
        ' The cancel button stays disabled until this thread-pool task enables it.
        Task.Factory.StartNew(AddressOf enableBtnCancelTune)
        Main.CurrentRunningMode = Main.MotorRunningMode.CurrentTune
    End Sub

    ''' <summary>
    ''' Stops the tuning with StopAutoTune(True) and re-enables the inputs. The start button is
    ''' disabled here and enabled later by a background task.
    ''' </summary>
    Private Sub btnCancelTune_Click(sender As Object, e As EventArgs) Handles btnCancelTune.Click
        If (HitRecover) Then
            Return
        End If
        Interlocked.Exchange(HitRecover, True)

        ControlSendToBack(btnCancelTune)
        ControlEnabled(btnStartTune, False)
        StopAutoTune(True)
        enableControls(True)

        Task.Factory.StartNew(AddressOf enableBtnStartTuen)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

#End Region

#Region "Bode Plot"

    ''' <summary>
    ''' Follows the same guard and button swap as the auto-tune start, with the frequency-response
    ''' table hidden until new results arrive.
    ''' </summary>
    Private Sub btnStartBodePlot_Click(sender As Object, e As EventArgs) Handles btnStartBodePlot.Click
        Dim isRunning As Boolean

        isRunning = motorOperationFlag()

        If (isRunning) Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Return
        End If

        If (HitRecover) Then
            Return
        End If
        Interlocked.Exchange(HitRecover, True)

        enableControls(False)

        ControlVisible(tlpFrequencyResponse, False)
        ControlSendToBack(btnStartBodePlot)
        ControlEnabled(btnCancelBodePlot, False)

        XpProgressBarColorBarBorder(pbFR, Color.Blue)

        Dim bodeParam = New BodePlotParam
        bodeParam.LoopLevel = LoopLevelMode.Current
        ' Converts the percent box into a fraction, so 20 becomes 0.2.
        bodeParam.SetPoint = CDbl(txtFRTC.Text) / 100
        bodeParam.FreqStart = txtFRFS.Text
        bodeParam.FreqEnd = txtFRFE.Text
        ' The sample count comes from the track bar, which tbFR_ValueChanged mirrors into txtFRSC.
        ' CUShort throws for values outside 0 to 65535.
        bodeParam.SmplCntMax = CUShort(tbFR.Value)

        Call StartBodePlotTask(bodeParam)
        Task.Factory.StartNew(AddressOf enableBtnCancelBodePlot)
        Main.CurrentRunningMode = Main.MotorRunningMode.CurrentBode
    End Sub


    ''' <summary>
    ''' Stops the Bode plot, re-enables the inputs and lets a background task enable the start
    ''' button again.
    ''' </summary>
    Private Sub btnCancelBodePlot_Click(sender As Object, e As EventArgs) Handles btnCancelBodePlot.Click
        If (HitRecover) Then
            Return
        End If
        Interlocked.Exchange(HitRecover, True)

        ControlSendToBack(btnCancelBodePlot)
        ControlEnabled(btnStartBodePlot, False)
        StopBodePlot()
        enableControls(True)

        Task.Factory.StartNew(AddressOf enableBtnStartBodePlot)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub
#End Region

#Region "Trace"


    ''' <summary>
    ''' Before stopping the trace, it writes 0 to SRW_Cancel_Loop, as the comment below notes.
    ''' </summary>
    Private Sub btnCancelTrace_Click(sender As Object, e As EventArgs) Handles btnCancelTrace.Click
        If (HitRecover) Then
            Return
        End If
        Interlocked.Exchange(HitRecover, True)

        ControlSendToBack(btnCancelTrace)
        ControlEnabled(btnStartTrace, False)

        '''' release velocity and position loop
        agent.Write(ODList.SRW_Cancel_Loop, 0, False)

        Stop_Trace()
        enableControls(True)

        Task.Factory.StartNew(AddressOf enableBtnStartTrace)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

#End Region

#Region "Chart"
    ''' <summary>
    ''' Handles both the zoom reset and the previous-value checkbox, and returns when no trace has
    ''' been captured yet.
    ''' </summary>
    Private Sub btnResetScale_Click(sender As Object, e As EventArgs) Handles btnZoomReset.Click, chkShowPreValue.CheckedChanged
        If (IsNothing(tracePlotData.Time)) Then
            Return
        End If
        ' Each time sample is divided by 1000, so 2500 plots as 2.5, the same scaling the saved
        ' trace uses for its millisecond column.
        Dim time(tracePlotData.Time.Count - 1) As Single
        For i As Integer = 0 To time.Count - 1
            time(i) = tracePlotData.Time(i) / 1000
        Next
        PlotTraceXY(Chart3, time, tracePlotData.Data, PlotType.Current, True, Me.chkShowPreValue.Checked)

        ' The overlay buttons are brought to the front again so they stay above the redrawn chart.
        ControlBringToFront(btnZoomReset)
        ControlBringToFront(chkShowPreValue)
        ControlBringToFront(btnSaveTrace)
    End Sub

    ''' <summary>
    ''' Restores the full scale of both Bode charts, replots gain and phase, and returns to cursor
    ''' mode. The mouse handler is removed before it is added so that repeated resets do not stack
    ''' subscriptions.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        Dim tp As TabPage = tabControlSelectedTab(tcBottom)

        Scale_Reset(Chart1)
        BodePlotGain(Chart1, bodePlotData.Freq, bodePlotData.Gain, True)

        Scale_Reset(Chart2)
        BodePlotPhase(Chart2, bodePlotData.Freq, bodePlotData.Phase, True)

        btnZoom.FlatStyle = Windows.Forms.FlatStyle.Standard
        RemoveHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
        RemoveHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
        AddHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
        AddHandler Chart2.MouseMove, AddressOf Chart1_MouseMove

        ChartAnnotationsVisible(Chart1, 5, True)
        ChartAnnotationsVisible(Chart1, 4, True)
        ChartAnnotationsVisible(Chart1, 3, True)

        ChartAnnotationsVisible(Chart2, 0, True)
        ChartAnnotationsVisible(Chart2, 1, True)
        ChartAnnotationsVisible(Chart2, 2, True)

    End Sub

    ''' <summary>
    ''' Visibility of Chart1 annotation 5 marks cursor mode. If it is shown, the handler switches to
    ''' zoom mode by dropping the mouse-move readout, hiding the cursor annotations and flattening
    ''' the button to Popup. Otherwise it restores cursor mode.
    ''' </summary>
    Private Sub btnZoom_Click(sender As Object, e As EventArgs) Handles btnZoom.Click
        Dim btn As Button = sender

        If (Chart1.Annotations(5).Visible = True) Then
            btn.FlatStyle = Windows.Forms.FlatStyle.Popup
            RemoveHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            RemoveHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
            ChartAnnotationsVisible(Chart1, 5, False)
            ChartAnnotationsVisible(Chart1, 4, False)
            ChartAnnotationsVisible(Chart1, 3, False)

            ChartAnnotationsVisible(Chart2, 0, False)
            ChartAnnotationsVisible(Chart2, 1, False)
            ChartAnnotationsVisible(Chart2, 2, False)
        Else
            btn.FlatStyle = Windows.Forms.FlatStyle.Standard
            AddHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            AddHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
            ChartAnnotationsVisible(Chart1, 5, True)
            ChartAnnotationsVisible(Chart1, 4, True)
            ChartAnnotationsVisible(Chart1, 3, True)

            ChartAnnotationsVisible(Chart2, 0, True)
            ChartAnnotationsVisible(Chart2, 1, True)
            ChartAnnotationsVisible(Chart2, 2, True)
        End If
    End Sub

    ''' <summary>
    ''' Returns when there are no gain points. Gain and Phase need at least as many entries as Freq,
    ''' because the loop indexes all three by Freq's count.
    ''' </summary>
    Private Sub btnSaveBodePlot_Click(sender As Object, e As EventArgs) Handles btnSaveBodePlot.Click
        If (bodePlotData.Gain.Count = 0) Then
            Return
        End If
        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim fileContent As String
        SaveFileDialog1.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog1.FileName = "Current_BodePlot.txt"
        SaveFileDialog1.RestoreDirectory = True
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            fileContent = "Freq;Gain;Phase" & vbCrLf
            For i As Integer = 0 To bodePlotData.Freq.Count - 1
                fileContent = fileContent & bodePlotData.Freq(i) & ";" & bodePlotData.Gain(i) & ";" & bodePlotData.Phase(i) & vbCrLf
            Next
            WriteAllText(SaveFileDialog1.FileName, fileContent)
        End If
    End Sub
    ''' <summary>
    ''' Columns map Data(1) to feedback, Data(0) to demand and Data(2) to VdDmd. The loop counts by
    ''' Data(0), so Time, Data(1) and Data(2) must be at least that long.
    ''' </summary>
    Private Sub btnSaveTrace_Click(sender As Object, e As EventArgs) Handles btnSaveTrace.Click
        If (tracePlotData.Data(1).Count = 0) Then
            Return
        End If
        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim fileContent As String
        SaveFileDialog1.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog1.FileName = "Current_Trace.txt"
        SaveFileDialog1.RestoreDirectory = True
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            fileContent = "Time(ms);Feedback(A);Demand(A);VdDmd(V)" & vbCrLf
            For i As Integer = 0 To tracePlotData.Data(0).Count - 1
                fileContent = fileContent & tracePlotData.Time(i) / 1000 & ";" & tracePlotData.Data(1)(i) & ";" & tracePlotData.Data(0)(i) & ";" & tracePlotData.Data(2)(i) & vbCrLf
            Next
            WriteAllText(SaveFileDialog1.FileName, fileContent)
        End If
    End Sub

    ''' <summary>
    ''' Shows a cursor readout on both Bode charts for the frequency under the mouse.
    ''' </summary>
    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart2.MouseMove, Chart1.MouseMove

        Dim c As Chart = sender

        If (e.X < 0 OrElse e.Y < 0) Then
            Return
        End If


        Dim mFreq As Double

        ' The X axis is read as a base-10 logarithm, so a pixel at axis value 2 maps to 10 ^ 2 =
        ' 100.
        mFreq = c.ChartAreas(0).AxisX.PixelPositionToValue(e.X)

        mFreq = 10 ^ mFreq

        ' Frequencies outside the start and end boxes are ignored. Val turns text that is not
        ' numeric into 0.
        If (mFreq < Val(txtFRFS.Text) Or mFreq > Val(txtFRFE.Text)) Then
            Return
        End If
        ' getMagnitue is given the frequency with the Freq and Gain lists, and then with the Freq
        ' and Phase lists, to produce the two readout values.
        Dim gain As Double = getMagnitue(mFreq, bodePlotData.Freq, bodePlotData.Gain)
        Dim phase As Double = getMagnitue(mFreq, bodePlotData.Freq, bodePlotData.Phase)
        Dim tmp As TextAnnotation = Chart1.Annotations(3)
        With tmp
            .Visible = True
            ' The format "0.##" keeps at most two decimals, so 123.456 shows as 123.46.
            .Text = Format(mFreq, "0.##") & "，" & Format(gain, "0.##")
            .X = mFreq
            .Y = gain
        End With

        Dim tmp1 As TextAnnotation = Chart2.Annotations(2)
        With tmp1
            .Visible = True
            .Text = Format(mFreq, "0.##") & "，" & Format(phase, "0.##")
            .X = mFreq
            .Y = phase
        End With


        ' Annotations 5 and 1 follow the frequency, and annotations 4 and 0 follow the gain and
        ' phase, so both charts mark the same point.
        ChartAnnotationsX(Chart1, 5, mFreq)
        ChartAnnotationsVisible(Chart1, 5, True)

        ChartAnnotationsY(Chart1, 4, gain)
        ChartAnnotationsVisible(Chart1, 4, True)

        ChartAnnotationsY(Chart2, 0, phase)
        ChartAnnotationsVisible(Chart2, 0, True)

        ChartAnnotationsX(Chart2, 1, mFreq)
        ChartAnnotationsVisible(Chart2, 1, True)

    End Sub

    ''' <summary>
    ''' Both charts are passed so that a selection on either one is applied to the gain and phase
    ''' charts together.
    ''' </summary>
    Private Sub Chart1_SelectionRangeChanged(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanged
        SelectionRangeChanged_Bode(Chart1, e.ChartArea, 3, 3, Chart1, Chart2)
    End Sub

    Private Sub Chart2_SelectionRangeChanged(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart2.SelectionRangeChanged
        SelectionRangeChanged_Bode(Chart2, e.ChartArea, 3, 3, Chart1, Chart2)
    End Sub

    Private Sub selectionRangeChangingHandler(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart2.SelectionRangeChanging, Chart1.SelectionRangeChanging
        SelectionRangeChanging(e)
    End Sub

    ''' <summary>
    ''' Chart3 has two chart areas, and each area gets the same selection handling.
    ''' </summary>
    Private Sub Chart3_SelectionRangeChanged(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart3.SelectionRangeChanged
        Dim tmp = CType(sender, Chart)
        SelectionRangeChanged(tmp.ChartAreas(0), 3, 3)
        SelectionRangeChanged(tmp.ChartAreas(1), 3, 3)
    End Sub

    Private Sub Chart3_SelectionRangeChanging(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart3.SelectionRangeChanging
        SelectionRangeChanging(e)
    End Sub
#End Region

#Region "Misc"
    ''' <summary>
    ''' The mirrored value is what the Bode start handler reads back as its sample count.
    ''' </summary>
    Private Sub tbFR_ValueChanged(sender As Object, e As EventArgs) Handles tbFR.ValueChanged
        Dim tmp As TrackBar = sender
        txtFRSC.Text = tmp.Value
    End Sub


    Private Sub chkOPflag_CheckedChanged(sender As Object, e As EventArgs) Handles chkOPflag.CheckedChanged
    End Sub

#End Region

#Region "AutoTune"
    ''' <summary>
    ''' It may be called off the UI thread, so it re-invokes itself there first. For the visible tab
    ''' it fires the matching cancel click only when that panel's first control is the cancel
    ''' button, meaning the start handler swapped it to the front. It then sets the mode to Rest,
    ''' even when the cancel handler returned early because HitRecover was set.
    ''' </summary>
    Private Sub cancelWorking(ByVal tp As TabPage)
        '' tp is the visible TabPage, which is in the main UI thread
        If (InvokeRequired) Then
            Invoke(New Action(Of TabPage)(AddressOf cancelWorking), tp)
            Return
        End If

        If (Main.CurrentRunningMode >= Main.MotorRunningMode.CurrentTune AndAlso Main.CurrentRunningMode <= Main.MotorRunningMode.CurrentTrace) Then
            If (tp.Equals(tpAT)) Then
                If (pnlAT.Controls(0).Equals(btnCancelTune)) Then
                    btnCancelTune_Click(btnCancelTune, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            ElseIf (tp.Equals(tpFR)) Then
                If (pnlFR.Controls(0).Equals(btnCancelBodePlot)) Then
                    btnCancelBodePlot_Click(btnCancelBodePlot, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            ElseIf (tp.Equals(tpTR)) Then
                If (pnlTR.Controls(0).Equals(btnCancelTrace)) Then
                    btnCancelTrace_Click(btnCancelTrace, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread before resetting the running mode, because the status handler
    ''' below can call it from another thread.
    ''' </summary>
    Private Sub WorkingDone()
        '' WorkingDone() should run in main UI thread
        If (InvokeRequired) Then
            Invoke(New Action(AddressOf WorkingDone))
            Return
        End If
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub
    ''' <summary>
    ''' The state name is shown in split camel case as the progress text, and the bar moves to
    ''' sts.Progress.
    ''' </summary>
    Private Sub AutoTuneStatusHandler(ByVal sts As AutoTuneSts)
        '' this Handler handles AutoTuneStatus event, which is fired in the MotionThread, thus we need to make some care here

        ControlText(pbAT, ModuleRegex.CamelCase(sts.FSM.ToString))
        XpProgressBarPosition(pbAT, sts.Progress, False)

        ' Only Cancelled, Done and Fault end the run. Any other state only updates the text and
        ' progress.
        Select Case (sts.FSM)
            Case FSMList.Cancelled
                ''' all controls are cancelled at first, so we don't handle CancelTune here
                ControlBringToFront(btnStartTune)
                enableControls(True)
                WorkingDone()
            Case FSMList.Done
                ControlBringToFront(btnStartTune)
                ' On Done, the current-loop values and the UVW resistance are refreshed to show
                ' the tuned results.
                updateCurrentLoop()
                enableControls(True)
                WorkingDone()
                updateResistanceUVW()
            Case FSMList.Fault
                ControlBringToFront(btnStartTune)
                enableControls(True)
                XpProgressBarColorBarBorder(pbAT, Color.Red)
                ' On Fault, the bar turns red and the error code is translated through
                ' AtErrCode_LUT after the state name.
                ControlText(pbAT, ModuleRegex.CamelCase(sts.FSM.ToString) + ", " + AtErrCode_LUT(sts.ErrorCode))
                WorkingDone()

        End Select
    End Sub
#End Region



End Class
