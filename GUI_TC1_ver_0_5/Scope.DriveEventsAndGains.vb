' Keeps the Scope form in step with the drive and the logger, and saves or restores its setup.
' Heartbeat, log-status, log-data and error callbacks return early once the form is hidden or
' disposed; otherwise they update status labels and enable or disable controls through helper
' calls. HeartBeatNewBeat handles the status word before the VM status, so the script panel is
' gated by the VM_STW stored on the previous beat. Heartbeat samples fill Data_Buf one index at a
' time, and PlotXY is raised only when the buffer is full. My.Settings holds the scope setup and
' the MDI chart layouts, while gain sets and profile values go to the drive through agent.Write.
Imports ComLib.ODList
Imports ComLib.MCList
Imports ComLib.ACList
Imports ComLib.ECList
Imports ComLib.MultiPurpObjs
Imports ComLib.MultiPurposeFunctions
Imports System.Threading
Imports TabControlEx
Imports System.Net.Sockets
Imports Framework.Controls

Partial Public Class Scope
    Inherits System.Windows.Forms.Form

#Region "Thread"

    Private Sub HeartBeatNewBeat(ByVal Beat As HbData)

        If (Me.Visible = False OrElse Me.Disposing OrElse Me.IsDisposed) Then Exit Sub

        If (Revisions.RS232 >= 3) Then
            ' Any nonzero result of the mask converts to True, so bit 17 alone decides the
            ' operation-enabled interlocks below.
            Dim OpEnabled As Boolean = Beat.STW And STW_Bit.Bit17

            ControlEnabled(cbbControlMode, (Not OpEnabled))
            ' The enabled branch is empty; only the not-enabled state brings btnMotorON to the
            ' front.
            If (OpEnabled) Then
            Else
                ControlBringToFront(btnMotorON)
            End If

            ' The interlock is inverted by tab: in profile-position Run and Reverse work only
            ' while operation is not enabled, and on every other tab only while it is.
            If (tabControlSelectedTabName(tceControlPanel) = "tpProfilePosition") Then
                ControlEnabled(btnRun, (Not OpEnabled))
                ControlEnabled(btnReverse, (Not OpEnabled))
            Else
                ControlEnabled(btnRun, (OpEnabled))
                ControlEnabled(btnReverse, (OpEnabled))
            End If
            ControlEnabled(txtSCurveSmplTime, Not OpEnabled)
        End If

        ' This order matters: STW_Handle reads VM_STW before VMSTW_Handle replaces it with this
        ' beat's value.
        STW_Handle(Beat.STW)
        VMSTW_Handle(Beat.VmSTW)

        ' Sampling for the plot is gated by ChkHBData_Flag, so status handling continues while
        ' capture is off.
        If ChkHBData_Flag Then HeartBeatHandler(Beat)

    End Sub

    Private Sub STW_Handle(ByVal STW)

        Try
            ' Fault shows red, QuickStop orange and OperationEnabled aqua; every other status
            ' falls to lime.
            Dim ms As MotorStatus = GetMotorStatus(STW)
            Dim msColor As Color : msColor = New Color
            Select Case ms
                Case MotorStatus.Fault
                    msColor = Color.Red
                Case MotorStatus.QuickStop
                    msColor = Color.Orange
                Case MotorStatus.OperationEnabled
                    msColor = Color.Aqua
                Case Else
                    msColor = Color.Lime
            End Select

            ToolStripLabelForeColor(Me, tslMSVal, msColor)
            ToolStripLabelText(Me, tslMSVal, CamelCase(ms.ToString))

            ' Outside OperationEnabled the script panel is always usable; while enabled it is
            ' usable only when the VM reports Run.
            If (ms <> MotorStatus.OperationEnabled) Then
                ControlEnabled(pnlScript, True)
            Else
                ControlEnabled(pnlScript, VM_STW.Run)
            End If

        Catch ex As Exception

        End Try

        ' Outside the Try, so it runs even if the label updates throw; Repeat_Flag is only set
        ' here, never cleared.
        If STW And STW_Bit.Bit10 Then Repeat_Flag = True

    End Sub

    Private Sub VMSTW_Handle(ByVal vmStatus As VmSTW)
        VM_STW = vmStatus

        Dim Run As Boolean = vmStatus.Run
        Dim Pause As Boolean = vmStatus.Pause

        Try
            ControlEnabled(pnlMotor, True)

            ' The step number is shown only while the VM runs; otherwise the box reads "0".
            ControlText(txtStepNumber, CStr(IIf(Run, vmStatus.StepNumber, "0")))

            If haveCode Then
                ' Run = Pause is true when idle (both False) or paused (both True), so Run can
                ' start or resume, while Pause (Run Xor Pause) is enabled only while actually
                ' running.
                ControlEnabled(btnScriptRun, Run = Pause)
                ControlEnabled(btnScriptStop, Run)
                ControlEnabled(btnScriptPause, Run Xor Pause)
            Else
                ControlEnabled(btnScriptRun, False)
                ControlEnabled(btnScriptStop, False)
                ControlEnabled(btnScriptPause, False)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores one sample per beat: X gets the beat delay and each channel's value goes into its Y
    ''' row at the same index. Beat.ChData must hold at least Ch_List.Count entries. Example: with
    ''' Data_Buf_size 1000, PlotXY fires on every 1000th beat and the counter wraps to 0.
    ''' </summary>
    Private Sub HeartBeatHandler(ByVal Beat As HbData)


        If IsNothing(Beat.ChData) Then Exit Sub

        With Data_Buf
            .X(Data_Buf_cnt) = Beat.Delay

            For i As Integer = 0 To Ch_List.Count - 1
                .Y(i)(Data_Buf_cnt) = Beat.ChData(i)
            Next

            Data_Buf_cnt += 1

            If Data_Buf_cnt = Data_Buf_size Then
                Data_Buf_cnt = 0
                RaiseEvent PlotXY(Data_Buf)
            End If

        End With

    End Sub

    Private Sub LogStsHandler(ByVal sts As Log_Data)

        ' Uses a non-short-circuit Or; all three checks are evaluated anyway.
        If (Me.Visible = False OrElse Me.Disposing Or Me.IsDisposed) Then Exit Sub

        Try
            ToolStripLabelText(Me, tslScopeStatusValue, sts.Status)
            ToolStripValue(Me, tspbScopeStatus, sts.Progress)
        Catch ex As Exception

        End Try


        ' With auto-log off, reaching ReceivingData ends the recording: scope controls come back,
        ' the start button is raised, ScopeStop is signalled and the recording flag is cleared
        ' atomically.
        If (chkAutoLog.Checked = False) AndAlso sts.FSM = FSMList.ReceivingData Then
            Scope_Ctrls_Enable(True)

            ControlBringToFront(btnStartRecord)
            RaiseEvent ScopeStop()
            Interlocked.Exchange(recording, False)

        End If

    End Sub

    Private Sub LogDataHandler(ByVal BigData As ModuleBigData.BigData)

        If (Me.Visible = False OrElse Me.Disposing OrElse Me.IsDisposed) Then Exit Sub

        ' A captured block replaces the buffer: every X becomes 1 and each Y row is swapped for a
        ' whole channel array, then everything is plotted at once.
        With Data_Buf
            For i As Integer = 0 To .X.Count - 1
                .X(i) = 1
            Next

            Dim Count As Integer = BigData.Data.Count

            For i As Integer = 0 To Count - 1
                .Y(i) = BigData.Data(i)
            Next
            RaiseEvent PlotXY(Data_Buf)
        End With

    End Sub

    Private Sub NewErrorHandler(ByVal Errcode As ErrorCode_List)

        If (Me.Visible = False OrElse Me.Disposing) OrElse Me.IsDisposed Then Exit Sub

        Try

            ' Any code other than EC_301_NoError is shown in hex with the clear-fault button
            ' visible; for example 4660 appears as "0x1234".
            If Errcode = ErrorCode_List.EC_301_NoError Then
                ToolStripLabelText(Me, tslErrorCodeVal, "0")
                ToolStripLabelForeColor(Me, tslErrorCodeVal, Color.Aqua)
                ToolStripButtonVisible(Me, tsbClearFault, False)
            Else
                ToolStripLabelText(Me, tslErrorCodeVal, "0x" & Hex(Errcode))
                ToolStripLabelForeColor(Me, tslErrorCodeVal, Color.OrangeRed)
                ToolStripButtonVisible(Me, tsbClearFault, True)
            End If

        Catch ex As Exception
            DBG(ex.Message, True)
        End Try
    End Sub

#End Region

#Region "Exception Handler"

    ''' <summary>
    ''' Unhandled exceptions are only logged by stack trace; nothing is recovered.
    ''' </summary>
    Private Sub currentDomain_UnhandledException(ByVal sender As Object, _
                           ByVal e As UnhandledExceptionEventArgs) Handles currentDomain.UnhandledException
        Dim ex As Exception
        ex = e.ExceptionObject
        DBG(ex.StackTrace, True)
    End Sub

    Private Sub Application_ThreadException(ByVal sender As Object, _
                           ByVal e As Threading.ThreadExceptionEventArgs)
        DBG(e.Exception.StackTrace, True)
    End Sub

#End Region

#Region "Tool Methods"

    Sub UpdateMdiChildren()
        If (Me.Visible) Then
            ' Every MDI child is cast to Scope_Chart, and charts in FFT mode are not invalidated.
            For Each child In MdiChildren
                Dim chart = CType(child, Scope_Chart)
                If Not chart.tsmiFFT.Checked Then chart.Invalidate()
            Next
        End If
    End Sub

    Private Sub cbbPreSetting_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbPreSetting.SelectedIndexChanged
        Dim comBox As ComboBox = CType(sender, ComboBox)

        ' Index 0 and index 1 apply fixed presets using the pp and pv channel tables, and index 2
        ' restores the saved custom setup.
        Select Case comBox.SelectedIndex

            Case 0

                cbbScopeType.SelectedIndex = 0
                cbbSampleRate.SelectedIndex = 9

                For i As Integer = 0 To 7
                    Combo_Ch(i).SelectedIndex = pp(i)
                Next

                cbbTriggerType.SelectedIndex = 1
                cbbTriggerChannel.SelectedIndex = 36
                tbPreTrigger.Value = 10
                Txt_TrigLvl(0).Text = 1

            Case 1

                cbbScopeType.SelectedIndex = 0
                cbbSampleRate.SelectedIndex = 7

                For i As Integer = 0 To 7
                    Combo_Ch(i).SelectedIndex = pv(i)
                Next

                cbbTriggerType.SelectedIndex = 0
                cbbSampleCount.SelectedIndex = 0
                chkAutoLog.Checked = False


            Case 2
                loadFromCustom()
        End Select

        ' Re-applies the channel selection after any preset so the channel state follows the new
        ' combo indexes.
        cbbChannels_SelectionChangeCommitted(cbbChannels(0), Nothing)

    End Sub

    Private Sub btnSaveToCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveToCustom.Click
        saveToCustom()
    End Sub

    Private Sub saveToCustom()
        My.Settings.chkAutoLog = chkAutoLog.Checked
        My.Settings.cbbScopeType = cbbScopeType.SelectedIndex

        ' Scope type 0 keeps its own sample rate and count, separate from types 1 and 2, which
        ' share a pair.
        Select Case cbbScopeType.SelectedIndex
            Case 0
                My.Settings.cbbNSampleRate = cbbSampleRate.SelectedIndex
                My.Settings.cbbNSampleCount = cbbSampleCount.SelectedIndex
            Case 1, 2
                My.Settings.cbbRSampleRate = cbbSampleRate.SelectedIndex
                My.Settings.cbbRSampleCount = cbbSampleCount.SelectedIndex
        End Select

        My.Settings.cbbCh1 = cbbCh1.SelectedIndex
        My.Settings.cbbCh2 = cbbCh2.SelectedIndex
        My.Settings.cbbCh3 = cbbCh3.SelectedIndex
        My.Settings.cbbCh4 = cbbCh4.SelectedIndex
        My.Settings.cbbCh5 = cbbCh5.SelectedIndex
        My.Settings.cbbCh6 = cbbCh6.SelectedIndex
        My.Settings.cbbCh7 = cbbCh7.SelectedIndex
        My.Settings.cbbCh8 = cbbCh8.SelectedIndex

        My.Settings.cbbTriggerType = cbbTriggerType.SelectedIndex
        My.Settings.cbbTriggerChannel = cbbTriggerChannel.SelectedIndex
        My.Settings.tbPreTrigger = tbPreTrigger.Value
        My.Settings.txtTriggerLevel1 = txtTriggerLevel1.Text
        My.Settings.txtTriggerLevel2 = txtTriggerLevel2.Text

        My.Settings.scopeSubCount = MdiChildren.Count
        ' The five chart lists are cleared and refilled in the same loop, so entry i of each list
        ' describes the same window.
        My.Settings.scopeSubNames.Clear()
        My.Settings.scopeSubPlotTypes.Clear()
        My.Settings.scopeSubChannelParams.Clear()
        My.Settings.scopeSubLineParams.Clear()
        My.Settings.scopeSubGridParams.Clear()

        For Each ScopeWindow As Scope_Chart In Me.MdiChildren
            My.Settings.scopeSubNames.Add(ScopeWindow.Name)
            My.Settings.scopeSubPlotTypes.Add(ScopeWindow.Get_SubPlotType)
            My.Settings.scopeSubChannelParams.Add(ScopeWindow.Get_ChannelParameter)
            My.Settings.scopeSubLineParams.Add(ScopeWindow.Get_LineParameter)
            My.Settings.scopeSubGridParams.Add(ScopeWindow.Get_GridParameter)
        Next

        My.Settings.Save()
    End Sub

    Private Sub loadFromCustom()

        ' Loading is skipped while the form is hidden.
        If Me.Visible = False Then Exit Sub

        chkAutoLog.Checked = My.Settings.chkAutoLog
        nSampleRateIndex = My.Settings.cbbNSampleRate
        rSampleRateIndex = My.Settings.cbbRSampleRate
        nSampleCountIndex = My.Settings.cbbNSampleCount
        rSampleCountIndex = My.Settings.cbbRSampleCount
        cbbScopeType.SelectedIndex = My.Settings.cbbScopeType

        ' Each channel combo is given its own Clone of HbDataSource rather than the shared object.
        For i As Integer = 0 To 7
            Combo_Ch(i).DataSource = HbDataSource.Clone
        Next

        ' An out-of-range saved index makes SelectedIndex throw; the Catch swallows it, and the
        ' channels after the failing one keep their current selection.
        Try
            cbbCh1.SelectedIndex = My.Settings.cbbCh1
            cbbCh2.SelectedIndex = My.Settings.cbbCh2
            cbbCh3.SelectedIndex = My.Settings.cbbCh3
            cbbCh4.SelectedIndex = My.Settings.cbbCh4
            cbbCh5.SelectedIndex = My.Settings.cbbCh5
            cbbCh6.SelectedIndex = My.Settings.cbbCh6
            cbbCh7.SelectedIndex = My.Settings.cbbCh7
            cbbCh8.SelectedIndex = My.Settings.cbbCh8
        Catch ex As Exception

        End Try

        cbbTriggerType.SelectedIndex = My.Settings.cbbTriggerType
        cbbTriggerChannel.DataSource = HbDataSource.Clone
        Try
            cbbTriggerChannel.SelectedIndex = My.Settings.cbbTriggerChannel
        Catch ex As Exception

        End Try
        tbPreTrigger.Value = My.Settings.tbPreTrigger
        txtTriggerLevel1.Text = My.Settings.txtTriggerLevel1
        txtTriggerLevel2.Text = My.Settings.txtTriggerLevel2

        cbbChannels_SelectionChangeCommitted(cbbChannels(0), Nothing)

        ' Existing charts are closed first, so the restored list replaces the layout rather than
        ' adding to it.
        For Each f In MdiChildren
            f.Close()
        Next

        Dim strNameList() As String = My.Settings.scopeSubNames.Cast(Of String).ToArray
        Dim strPlotTypeList() As String = My.Settings.scopeSubPlotTypes.Cast(Of String).ToArray
        Dim strChannelList() As String = My.Settings.scopeSubChannelParams.Cast(Of String).ToArray
        Dim strLineList() As String = My.Settings.scopeSubLineParams.Cast(Of String).ToArray
        Dim strGridList() As String = My.Settings.scopeSubGridParams.Cast(Of String).ToArray

        For i As Integer = 0 To strNameList.Count - 1
            ' The settings assume NewPlot_Window adds the new chart as the last MDI child. A
            ' failure in any setter leaves that window with what was already applied, and the loop
            ' continues.
            NewPlot_Window()
            Try
                With CType(MdiChildren.Last, Scope_Chart)
                    .Set_FormName(strNameList(i))
                    .Set_Checked(strPlotTypeList(i))
                    .Set_ChannelParameter(strChannelList(i))
                    .Set_LineParameter(strLineList(i))
                    .Set_GridParameter(strGridList(i))
                End With
            Catch ex As Exception

            End Try

        Next


    End Sub

    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefault.Click

        cbbScopeType.SelectedIndex = 0
        cbbSampleRate.SelectedIndex = 9

        For i As Integer = 0 To 7
            Combo_Ch(i).SelectedIndex = 0
        Next

        cbbTriggerType.SelectedIndex = 0
    End Sub

    Private Sub Copyto1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Copyto1.Click, Copyto2.Click, Copyto3.Click

        Dim clickitem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        ' The menu item's Tag selects the gain set; each text box must hold a number or CSng
        ' throws before anything is written.
        GainSet(CInt(clickitem.Tag))(0) = CSng(txtPosKp.Text)
        GainSet(CInt(clickitem.Tag))(1) = CSng(txtPosKi.Text)
        GainSet(CInt(clickitem.Tag))(2) = CSng(txtPosIKp.Text)
        GainSet(CInt(clickitem.Tag))(3) = CSng(txtPosIKi.Text)
        GainSet(CInt(clickitem.Tag))(4) = CSng(txtPosIKd.Text)

        GainSet(CInt(clickitem.Tag))(5) = CSng(txtVelKp.Text)
        GainSet(CInt(clickitem.Tag))(6) = CSng(txtVelKi.Text)

        For i As Integer = 0 To GainSet(CInt(clickitem.Tag)).Count - 1

            ' The dictionary index steps 256 per set and 1 per gain: Tag 2 and i 3 give &H325001 +
            ' 512 + 3 = &H325204.
            Dim OD_Index As ComLib.ODList = CUInt(CType(&H325001UI, ComLib.ODList) + clickitem.Tag * 256 + i)

            agent.Write(OD_Index, CSng(GainSet(CInt(clickitem.Tag))(i)), False)
        Next

    End Sub

#End Region

#Region "Delegate Methods"

    Private Sub timerEnable(ByVal targetTimer As System.Windows.Forms.Timer, ByVal [bool] As Boolean)
        ' Called from a worker thread, it re-invokes itself on the UI thread, because timer state
        ' must change on the thread that owns the form.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of System.Windows.Forms.Timer, Boolean)(AddressOf timerEnable), New Object() {targetTimer, [bool]})
        Else
            targetTimer.Enabled = [bool]
        End If
    End Sub

    Private Sub txtTCLimitRefresh()
        If Revisions.ControlLoop = 1 Then
            ' The symmetric limit is the product of the two currents each divided by 1000: CurCont
            ' 2000 and CurPeak 3000 give ±6.
            Dim voltageLimit = CSng(MD.CurCont / 1000 * MD.CurPeak / 1000)
            TextBoxLimiter(txtDCTC, True, True, -1 * voltageLimit, voltageLimit)
        Else
            TextBoxLimiter(txtDCTC, True, True, -OutputPeakCurrent, OutputPeakCurrent)
        End If
    End Sub

    Private Sub txtIdRefSoft_LostFocus()

        ' Convert.ToSingle throws on non-numeric text, so nothing is written in that case.
        agent.Write(CType(&H312200UI, ComLib.ODList), Convert.ToSingle(txtIdRefSoft.Text), False)

    End Sub

    Private Sub txtSCurveSmplTime_LostFocus()

        agent.Write(CType(&H329600UI, ComLib.ODList), txtSCurveSmplTime.Text, False)

    End Sub

    Private Sub txtPPVelocity_LostFocus()
        ' User units become counts through UnitToCnt_V, and Fix truncates toward zero: 12.7 with a
        ' factor of 10 gives 127, and -0.39 gives -3. The result is kept in MD and sent to the
        ' drive.
        MD.VelPrfl = Fix(CDbl(txtPPVelocity.Text) * UnitToCnt_V)
        agent.Write(CType(&H608100UI, ComLib.ODList), MD.VelPrfl, False)
    End Sub

    Private Sub txtPPAcceleration_LostFocus()
        MD.AccPrfl = Fix(CDbl(txtPPAcceleration.Text) * UnitToCnt_A)
        agent.Write(CType(&H608300UI, ComLib.ODList), MD.AccPrfl, False)
    End Sub

    Private Sub txtPPDeceleration_LostFocus()
        MD.DecPrfl = Fix(CDbl(txtPPDeceleration.Text) * UnitToCnt_A)
        agent.Write(CType(&H608400UI, ComLib.ODList), MD.DecPrfl, False)
    End Sub

    Private Sub txtPPAbsPosA_LostFocus()
        ' Positions A and B are only stored here; nothing is written to the drive until another
        ' step uses them.
        targetA = Fix(CDbl(txtPP_AbsPosA.Text) * UnitToCnt_P)
    End Sub
    Private Sub txtPPAbsPosB_LostFocus()
        targetB = Fix(CDbl(txtPP_AbsPosB.Text) * UnitToCnt_P)
    End Sub
    Private Sub txtPPDwell_LostFocus()
        ' Dwell times of 50 or less become 0; larger values are rounded by CInt, so 120.6 becomes
        ' 121.
        If CDbl(txtPPDwellTime.Text) <= 50 Then
            dwellTime = 0
        Else
            dwellTime = CInt(txtPPDwellTime.Text)
        End If
    End Sub

    Private Sub txtPVVelocity_LostFocus()
        ' Profile-velocity values only update MD; unlike the profile-position handlers, they write
        ' nothing to the drive here.
        MD.VelPrfl = Fix(CDbl(txtPVVelocity.Text) * UnitToCnt_V)
    End Sub

    Private Sub txtPVAcceleration_LostFocus()
        MD.AccPrfl = Fix(CDbl(txtPVAcceleration.Text) * UnitToCnt_A)
    End Sub

#End Region

End Class
