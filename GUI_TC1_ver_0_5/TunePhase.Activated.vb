' Reads the drive's commutation settings when the form is activated, fills the phase-find and
' phasing-mode controls from them, selects the matching mode tab, and starts recording hall code
' and electrical angle with a heartbeat handler. The start button checks that the motor is
' stopped, resets the plot and hall-edge data, locks the manual controls, and launches the
' auto-phase task with values taken from the text boxes. The button awaits Task_HallSource, which
' is only assigned during activation.
Imports ComLib.ODList

Partial Public Class TunePhase
    Inherits Form
    Implements IActivate

    Private plotTargetGraphics As Graphics

    Private Async Sub TunePhase_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' With no connection and no offline data, only the mode tab text is cleared and no values
        ' are read.
        If agent.IsConnected = False AndAlso ModuleOfflineReader.offlineEmptyCheck() = True Then
            ControlTextClear(tcMode)
            Return
        End If

        clearRequestAndReceive()
        ' All reads start before any Await, so they run at the same time and each is awaited only
        ' where its value is needed.
        Dim phasing_mode_task = GetValueAsync(CommutationModePhasingControl)
        Dim hall_code_task = GetValueAsync(HallSW)
        Dim hall_state_task = GetValueAsync(CommutationModePhasingStatus)
        Task_HallSource = GetValueAsync(CommutationModeHallSource)
        Task_InitMode = GetValueAsync(UartCommandSet)
        'Control based defaults
        ControlVisible(chkRotaryPolepitch, False)

        'Copy pasted from Phase find
        If Revisions.ControlFunction > 5 Then ' Determine whether algorithims are regen
            Dim pole_pitch_task = GetValueAsync(RRPOSPOLESPAIRNUM)
            Dim pole_count_task = GetValueAsync(RRSYSPOLESNUM)
            Me.polePitch = Await pole_pitch_task / Await pole_count_task

            If MotTyp = MotorType.Rotary AndAlso Revisions.Autotuner >= 2 Then
                Dim lineCount As UInteger = CUInt(Await GetValueAsync(CommutationOPA18))
                ' For example, lineCount 1000 with values 4 and 2 gives 1000 / 4 * 2 = 500.
                Dim pairLine As UInt16 = Math.Round(lineCount / Await pole_pitch_task * Await pole_count_task)
                ' A result that rounds to zero is raised to 1.
                If pairLine <= 0 Then pairLine = 1
                oriPolepitchPair = Convert.ToUInt32(Math.Round(pairLine, 3))
                ControlVisible(chkRotaryPolepitch, True)
            End If
        Else
            Me.polePitch = Await phasing_mode_task
        End If

        ' The value is scaled by 100 and floored, so 1.237 is shown as 123.
        ControlText(txtPhaseFindTestCurrent, Math.Floor(Await hall_code_task * 100))
        ControlText(txtPhaseFindTestTime, Await hall_state_task)
        ControlVisible(tlpHallcode, IIf(Await Task_HallSource > 0, True, False))
        ControlVisible(tcHall, IIf(Await Task_HallSource > 0, True, False))
        If Await Task_HallSource > 0 Then tcHall_SelectedIndexChanged(tcHall, Nothing, -2)

        cfgBits = Await GetValueAsync(CommutationGlobalCfg)

        'Commutation mode
        CheckBoxChecked(chkAutoPhase, GetBit(cfgBits, 3))
        'Switch command direction
        CheckBoxChecked(chkSwap, GetBit(cfgBits, 1))
        CheckBoxChecked(chkRotaryPolepitch, False)

        ' The list is rebuilt on every activation so items do not pile up, and the revision
        ' decides how many options appear.
        ComboBoxClear(cbbPhasingMode)
        ComboBoxAddItem(cbbPhasingMode, "Force Zero")
        ComboBoxAddItem(cbbPhasingMode, "Hall")
        If Revisions.Commutation > 3 Then ComboBoxAddItem(cbbPhasingMode, "Abs. Enc. ST. Pos.")
        If Revisions.Commutation > 4 Then ComboBoxAddItem(cbbPhasingMode, "Analog encoder theta")

        Dim Init_Mode As Integer = Await Task_InitMode
        ' Values 0 to 3 are used directly as the list index. Any other value appends UNKNOWN and
        ' selects it, and Init_Mode takes that index so the tab below follows.
        Select Case Init_Mode
            Case 0 To 3
                ComboBoxSelectedIndex(cbbPhasingMode, Init_Mode)
            Case Else 'not support
                ComboBoxAddItem(cbbPhasingMode, UNKNOWN)
                ComboBoxSelectedIndex(cbbPhasingMode, cbbPhasingMode.Items.Count - 1)
                Init_Mode = cbbPhasingMode.Items.Count - 1
        End Select

        Dim mode_preIdx As Integer = tabControlSelectedIndex(tcMode)
        tabControlSelectedIndexSet(tcMode, Init_Mode)
        ' When the tab index is already the target, the change handler is called directly so the
        ' tab content still refreshes.
        If mode_preIdx = Init_Mode Then tcMode_SelectedIndexChanged(tcMode, Nothing)

        StartRecording({ChShowList.HallCode, ChShowList.ThetaElec}, 100)
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        ' Removing the handler first keeps a single subscription across repeated activations.
        AddHandler HeartBeat, AddressOf HeartBeatHandler
    End Sub

    Private Async Sub btnStartAutoPhase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartAutoPhase.Click
        If motorOperationFlag() Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        'Trigger X apgs to resolve abnormal apg signal
        If chkRotaryPolepitch.Checked AndAlso MotTyp = MotorType.Rotary Then
            agent.Write(RRSYSPOLESNUM, &HFFFF, False)
        End If

        If Await Task_HallSource > 0 Then tabControlSelectedIndexSet(tcHall, 1)
        ' The buffer is rebuilt against a new Graphics for the panel's current size, and the old
        ' Graphics is disposed first.
        plotBuffer.Dispose()
        If plotTargetGraphics IsNot Nothing Then plotTargetGraphics.Dispose()
        plotTargetGraphics = pnlPlot.CreateGraphics()
        plotBuffer = currentContext.Allocate(plotTargetGraphics, pnlPlot.ClientRectangle)
        drawGrid(plotBuffer.Graphics)
        plotBuffer.Render()

        PhasingDataList.Clear()
        For i As Integer = 0 To HallEdgeArray.Length - 1
            HallEdgeArray(i).initialize()
        Next
        lastChooseType = -2
        ControlEnabled(btnAutoSearchEdge, False)
        ControlEnabled(btnAutoApplyEdge, False)
        ControlText(txtManualXValue, "")
        ControlEnabled(tlpManualBar, False)
        ControlSendToBack(btnStartAutoPhase)
        ControlText(pbAutoPhase, "")
        XpProgressBarColorBarBorder(pbAutoPhase, Color.Blue)

        AddHandler AutoPhaseStatus, AddressOf AutoPhaseStatusHandler
        Dim autoparam As AutoPhaseParam = Nothing
        autoparam.TestI = txtAutoPhaseTestCurrent.Text
        autoparam.TestRampTime = txtAutoPhaseTestTime.Text
        ' The margin is a percentage of polePitch, truncated toward zero. For example, 10 with
        ' polePitch 360 gives 36.
        autoparam.CycleMargin = Fix(Val(txtCycleMargin.Text) / 100 * polePitch)
        autoparam.ThetaSweepVelocity = txtThetaSweepVelocity.Text
        autoparam.PolePitch = Me.polePitch

        StartAutoPhaseTask(autoparam)
        ' The running mode is set only after the task has been started.
        Main.CurrentRunningMode = Main.MotorRunningMode.AutoPhasing
    End Sub

End Class
