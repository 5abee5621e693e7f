' Partial form logic that reacts to status reports from the Bode plot and trace runs by updating
' progress bars, buttons and enabled state, and sends current-loop and input parameters to the
' drive through agent.Write when their text boxes are confirmed. Each handler's terminal branch
' re-enables the controls and calls WorkingDone, so a run that ends early frees the form just as a
' completed one does. Results are kept in bodePlotData and tracePlotData for plotting. The
' text-change handlers clamp entries to ranges from the device's read-only data, and the bottom
' tab handler shows one panel set at a time and cancels work on the other tabs.
Imports TabControlEx
Imports ComLib
Imports Framework.Controls
Imports System
Imports System.Threading
Imports Microsoft.Threading
Imports System.Threading.Thread
Imports System.Threading.Tasks
Imports System.Linq

Partial Public Class TuneCurrent
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' The state name is shown on the bar first; only Cancelled, Done, Fault and Complete act
    ''' further, and each of them re-enables the controls and calls WorkingDone, while other states
    ''' only move the bar.
    ''' </summary>
    Private Sub BodePlotStatusHandler(ByVal sts As ModuleBodePlot.BodePlotSts)
        ControlText(pbFR, CamelCase(sts.FSM.ToString))
        If sts.Progress > 200 Then sts.Progress = 200
        XpProgressBarPosition(pbFR, sts.Progress, False)
        With sts
            Select Case .FSM
                Case FSMList.Cancelled
                    ControlBringToFront(btnStartBodePlot)
                    enableControls(True)
                    WorkingDone()
                Case FSMList.Done
                    ControlBringToFront(btnStartBodePlot)
                    ControlVisible(tlpFrequencyResponse, True)
                    enableControls(True)
                    WorkingDone()
                Case FSMList.Fault
                    ControlBringToFront(btnStartBodePlot)
                    enableControls(True)
                    XpProgressBarColorBarBorder(pbFR, Color.Red)
                    ' Appends the error code to the state text set at the top, so the bar reads as
                    ' the state, then a comma, then the error.
                    ControlText(pbFR, pbFR.Text + ", " + CamelCase(sts.ErrorCode.ToString))
                    WorkingDone()
                ' Complete stores the data, draws gain and phase against frequency and marks the
                ' -3 dB point on the gain chart; bringing the start button forward and showing the
                ' response panel happen only in the Done branch.
                Case FSMList.Complete
                    bodePlotData = .Data
                    BodePlotGain(Chart1, bodePlotData.Freq, bodePlotData.Gain, False)
                    BodePlotPhase(Chart2, bodePlotData.Freq, bodePlotData.Phase, False)
                    Find3db(Chart1, bodePlotData.Freq, bodePlotData.Gain)
                    enableControls(True)
                    ControlVisible(tlpFRcontrol, True)
                    ChartAnnotationsVisible(Chart1, 3, False)
                    WorkingDone()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Trace states arrive as plain strings, so matching depends on the exact literal text below.
    ''' </summary>
    Private Sub TraceStatusHandler(ByVal sts As ModuleTrace.Trace_Status)
        ControlText(pbTR, sts.Sts)
        If sts.Progress > 100 Then sts.Progress = 100
        XpProgressBarPosition(pbTR, sts.Progress, False)
        Select Case sts.Sts
            Case "Check Motor Status", "Find Phase OK"
                ControlBringToFront(btnCancelTrace)
            Case "Cancel", "Fault"
                ControlBringToFront(btnStartTrace)
                enableControls(True)
                WorkingDone()
        End Select
        ' Reaching 100 restores the start button and overwrites the state text with "Complete",
        ' but it does not re-enable controls; Trace_Trace_D does that when the data arrives.
        If sts.Progress >= 100 Then
            ControlBringToFront(btnStartTrace)
            ControlText(pbTR, "Complete")
        End If
    End Sub

    ''' <summary>
    ''' Time stamps are divided by 1000 for the X axis (2500 becomes 2.5), the trace is plotted, and
    ''' the elapsed time since ttime is logged in seconds, e.g. a 3400 difference prints "Cost time
    ''' = 3.4 s".
    ''' </summary>
    Private Sub Trace_Trace_D(ByVal data As ModuleTrace.Trace_Data)
        tracePlotData = data
        Dim tableX As Single()
        Dim ob As Double
        ' An empty Time collection gives the range 0 To -1, an empty array, so the loop is
        ' skipped.
        ReDim tableX(0 To data.Time.Count - 1)
        For i = 0 To tableX.Count - 1
            tableX(i) = data.Time(i) / 1000
            Console.WriteLine()
        Next
        PlotTraceXY(Chart3, tableX, data.Data, PlotType.Current, False, chkShowPreValue.Checked)
        ControlVisible(tlpTRcontrol, True)
        enableControls(True)
        ob = timeGetTime()
        DBG("Cost time = " + ((ob - ttime) / 1000).ToString + " s", True)
        WorkingDone()
    End Sub

    ''' <summary>
    ''' Reads a gain at frequency F by linear interpolation between neighbouring points,
    ''' extrapolating from the end segments outside the range; Freq must be ascending, match DB in
    ''' length and hold at least two points.
    ''' </summary>
    Private Function getMagnitue(ByVal F As Single, ByVal Freq As Single(), ByVal DB As Single()) As Double
        Dim BodeDB As Double
        Dim nCount As Integer
        Dim F1, F2, DB1, DB2 As Double
        Dim ExitFlag As Boolean
        nCount = UBound(Freq)
        ExitFlag = False
        If F >= Freq(UBound(Freq)) Then
            F2 = Freq(UBound(Freq))
            F1 = Freq(UBound(Freq) - 1)
            DB2 = DB(UBound(Freq))
            DB1 = DB(UBound(Freq) - 1)
            ExitFlag = True
        End If
        ' Below or at the first point, the first two points are used; this check runs after the
        ' upper one and would override it only if every frequency were equal.
        If F <= Freq(0) Then
            F2 = Freq(1)
            F1 = Freq(0)
            DB2 = DB(1)
            DB1 = DB(0)
            ExitFlag = True
        End If
        If ExitFlag = False Then
            ' Finds the first point above F; with Freq {10,20,40} and F=30 this stops at i=1,
            ' giving the segment from 20 to 40.
            For i As Integer = 0 To UBound(Freq) - 1
                If F < Freq(i + 1) Then
                    F2 = Freq(i + 1)
                    F1 = Freq(i)
                    ExitFlag = True
                    DB2 = DB(i + 1)
                    DB1 = DB(i)
                    Exit For
                End If
            Next
        End If

        ' With DB {0,-2,-6} and F=30: -2 + (-6 - -2)/(40-20)*(30-20) = -4; F=50 extrapolates the
        ' last segment to -8. Two equal frequencies make the divisor zero, and Double division
        ' then yields Infinity or NaN, not an exception.
        BodeDB = DB1 + (DB2 - DB1) / (F2 - F1) * (F - F1)
        Return BodeDB
    End Function

    Private Sub TopControlsEnable(ByVal enableOrNot As Boolean)
        ControlEnabled(tpCurrentLoop, enableOrNot)
        ControlEnabled(tpAdvancedOption, enableOrNot)
    End Sub

    Private Sub BottomControlsEnable(ByVal enable As Boolean)
        ControlEnabled(txtATTC, enable)
        ControlEnabled(txtATFS, enable)
        ControlEnabled(txtATFE, enable)
        ControlEnabled(tbAT, enable)
        ControlEnabled(txtFRTC, enable)
        ControlEnabled(txtFRFS, enable)
        ControlEnabled(txtFRFE, enable)
        ControlEnabled(tbFR, enable)
        ControlEnabled(txtTRTC, enable)
        ControlEnabled(txtTRFrequency, enable)
        ControlEnabled(cbbWaveType, enable)
    End Sub

    ''' <summary>
    ''' Toggles both the tab pages and the bottom entry fields together; the status handlers call it
    ''' with True when a run ends.
    ''' </summary>
    Private Sub enableControls(ByVal enable As Boolean)
        TopControlsEnable(enable)
        BottomControlsEnable(enable)
    End Sub

    ''' <summary>
    ''' Each write below converts the box text to Single, which uses the current culture and throws
    ''' FormatException on non-numeric text.
    ''' </summary>
    Private Sub txtCurKp_KeyPress()
        agent.Write(ODList.CLLKp, Convert.ToSingle(txtCurKp.Text), False)
    End Sub

    Private Sub txtCurKi_KeyPress()
        agent.Write(ODList.CLLKi, Convert.ToSingle(txtCurKi.Text), False)
    End Sub

    Private Sub txtCurKpRFF_KeyPress()
        agent.Write(ODList.CLLKp_dot, Convert.ToSingle(txtCurKpRFF.Text), False)
    End Sub

    Private Sub txtIFdbLPFCoeff_KeyPress()
        agent.Write(ODList.CLLpfactor, Convert.ToSingle(txtIFdbLPFCoeff.Text), False)
    End Sub

    Private Sub txtVDCLPFCoeff_KeyPress()
        agent.Write(ODList.LPFCDC, Convert.ToSingle(txtVDCLPFCoeff.Text), False)
    End Sub

    Private Sub txtVIn0LPFCoeff_KeyPress()
        agent.Write(ODList.LPFCin0, Convert.ToSingle(txtVIn0LPFCoeff.Text), False)
    End Sub

    Private Sub txtVIn0Offset_KeyPress()
        agent.Write(ODList.Offsetin0, Convert.ToSingle(txtVIn0Offset.Text), False)
    End Sub

    Private Sub txtVIn1LPFCoeff_KeyPress()
        agent.Write(ODList.LPFCin1, Convert.ToSingle(txtVIn1LPFCoeff.Text), False)
    End Sub

    Private Sub txtVIn1Offset_KeyPress()
        agent.Write(ODList.Offsetin1, Convert.ToSingle(txtVIn1Offset.Text), False)
    End Sub

    ''' <summary>
    ''' Only sent when the control-loop revision is above 3; the entry is divided by 100 before
    ''' writing, so "12" is sent as 0.12, and chkDTC is ticked for any positive value.
    ''' </summary>
    Private Sub txtDeadTimeMag_KeyPress()
        If Revisions.ControlLoop > 3 Then
            agent.Write(ODList.dTime, Convert.ToSingle(txtDeadTimeMag.Text / 100), False)
            If Val(txtDeadTimeMag.Text) > 0 Then
                CheckBoxChecked(chkDTC, True)
            Else
                CheckBoxChecked(chkDTC, False)
            End If
        End If
    End Sub

    Private Sub txtDeadTimeMag_TextChanged()
        TextBoxLimiter(txtDeadTimeMag, False, True, 0, 25)
    End Sub

    Private Sub txtDeadTimeThrld_KeyPress()
        If Revisions.ControlLoop > 3 Then
            agent.Write(ODList.dThrid, Convert.ToSingle(txtDeadTimeThrld.Text), False)
        End If
    End Sub

    Private Sub txtDeadTimeThrld_TextChanged()
        TextBoxLimiter(txtDeadTimeThrld, False, True, 0, 1000.0)
    End Sub

    ''' <summary>
    ''' Same revision gate as the dead-time fields, written as an early exit.
    ''' </summary>
    Private Sub txtNLfactor_KeyPress()
        If Revisions.ControlLoop < 4 Then
            Exit Sub
        End If
        agent.Write(ODList.alfa, Convert.ToSingle(txtNLfactor.Text), False)
    End Sub

    Private Sub txtNLfactor_TextChanged()
        ' The upper limit follows the drive's continuous output current.
        TextBoxLimiter(txtNLfactor, False, True, 0, ModuleReadOnlyData.OutputContinuousCurrent)
    End Sub

    ''' <summary>
    ''' Start and end boxes bound each other: start runs from 1 to end-1 and end from start+1 to
    ''' half the PWM frequency minus 1; at 20000 PWM the end cap is 9999. Convert.ToInt32 throws if
    ''' the other box does not hold integer text.
    ''' </summary>
    Private Sub txtATFS_TextChanged()
        TextBoxLimiter(txtATFS, False, False, 1, Convert.ToInt32(txtATFE.Text) - 1)
    End Sub

    Private Sub txtATFE_TextChanged()
        TextBoxLimiter(txtATFE, False, False, Convert.ToInt32(txtATFS.Text) + 1, ModuleReadOnlyData.PWMFrequency / 2 - 1)
    End Sub

    Private Sub txtFRFS_TextChanged()
        TextBoxLimiter(txtFRFS, False, False, 1, Convert.ToInt32(txtFRFE.Text) - 1)
    End Sub

    Private Sub txtFRFE_TextChanged()
        TextBoxLimiter(txtFRFE, False, False, Convert.ToInt32(txtFRFS.Text) + 1, ModuleReadOnlyData.PWMFrequency / 2 - 1)
    End Sub

    ''' <summary>
    ''' The trace frequency uses the same cap as the sweep end boxes.
    ''' </summary>
    Private Sub txtTRFrequency_TextChanged()
        TextBoxLimiter(txtTRFrequency, False, False, 1, ModuleReadOnlyData.PWMFrequency / 2 - 1)
    End Sub

    ''' <summary>
    ''' Waits one second on a pool thread, clears HitRecover atomically, then enables the button
    ''' after the await, which resumes on the captured UI context when started from the UI thread;
    ''' the five functions below repeat this for other buttons.
    ''' </summary>
    Private Async Function enableBtnCancelTune() As Task
        Dim t = Task.Run(
            Sub()
                Thread.Sleep(1000)
                Interlocked.Exchange(HitRecover, False)
            End Sub)
        Await t
        ControlEnabled(btnCancelTune, True)
    End Function

    Private Async Function enableBtnStartTuen() As Task
        Dim t = Task.Run(
            Sub()
                Thread.Sleep(1000)
                Interlocked.Exchange(HitRecover, False)
            End Sub)
        Await t
        ControlEnabled(btnStartTune, True)
    End Function

    Private Async Function enableBtnCancelBodePlot() As Task
        Dim t = Task.Run(
           Sub()
               Thread.Sleep(1000)
               Interlocked.Exchange(HitRecover, False)
           End Sub)
        Await t
        ControlEnabled(btnCancelBodePlot, True)
    End Function

    Private Async Function enableBtnStartBodePlot() As Task
        Dim t = Task.Run(
            Sub()
                Thread.Sleep(1000)
                Interlocked.Exchange(HitRecover, False)
            End Sub)
        Await t
        ControlEnabled(btnStartBodePlot, True)
    End Function

    Private Async Function enableBtnCancelTrace() As Task
        Dim t = Task.Run(
           Sub()
               Thread.Sleep(1000)
               Interlocked.Exchange(HitRecover, False)
           End Sub)
        Await t
        ControlEnabled(btnCancelTrace, True)
    End Function

    Private Async Function enableBtnStartTrace() As Task
        Dim t = Task.Run(
           Sub()
               Thread.Sleep(1000)
               Interlocked.Exchange(HitRecover, False)
           End Sub)
        Await t
        ControlEnabled(btnStartTrace, True)
    End Function

    ''' <summary>
    ''' Preview mode leaves the panels untouched; otherwise each tab shows its own panel, hides the
    ''' rest and cancels any work started on the other two tabs.
    ''' </summary>
    Private Async Sub tcBottom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcBottom.SelectedIndexChanged
        If Main.IsPreview Then
            Exit Sub
        End If
        Dim tp As TabPage
        tp = tabControlSelectedTab(tcBottom)
        If tp.Equals(tpAT) Then
            ControlVisible(tlpFrequencyResponse, False)
            ControlVisible(tlpTimeResponse, False)
            ControlVisible(tlpFRcontrol, False)
            ControlVisible(tlpTRcontrol, False)
            cancelWorking(tpFR)
            cancelWorking(tpTR)
        ElseIf tp.Equals(tpFR) Then
            ControlVisible(tlpFrequencyResponse, True)
            ControlVisible(tlpTimeResponse, False)
            ' The frequency control row returns only if Chart1 is already visible, so a plot drawn
            ' earlier keeps its controls when the user comes back to this tab.
            ControlVisible(tlpFRcontrol, Chart1.Visible)
            ControlVisible(tlpTRcontrol, False)
            cancelWorking(tpAT)
            cancelWorking(tpTR)
        ElseIf tp.Equals(tpTR) Then
            ControlVisible(tlpFrequencyResponse, False)
            ControlVisible(tlpTimeResponse, True)
            ControlVisible(tlpFRcontrol, False)
            ' Likewise, the trace control row depends on whether Chart3 is currently visible.
            ControlVisible(tlpTRcontrol, Chart3.Visible)
            cancelWorking(tpAT)
            cancelWorking(tpFR)
        End If

    End Sub

End Class
