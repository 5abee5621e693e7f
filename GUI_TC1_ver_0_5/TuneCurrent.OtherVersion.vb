' Handles three jobs on the current-tuning form: the dead time compensation checkbox, starting a
' current-step trace, and refreshing parameters when the form is activated. Starting a trace reads
' the reference and measured current and sizes a three-channel capture so one waveform period fits
' the buffer. It then sets up the trigger, programs the waveform generator onto the d-axis
' reference and hands reading to a background trace task. GetParam and ctrlLoopAutoSW start
' several drive reads at once and copy the results into text boxes. How dead time compensation is
' shown depends on Revisions.ControlLoop.
Imports GUI_TC1_ver_0_5.ModuleDataReader
Imports GUI_TC1_ver_0_5.ModuleScopeLogH
Imports GUI_TC1_ver_0_5.ModuleWaveGen
Imports GUI_TC1_ver_0_5.ModuleTrace
Imports Microsoft.Threading.Tasks

Partial Public Class TuneCurrent
    Inherits Form
    Implements IActivate

#Region " Dead Time Compensation "
    ''' <summary>
    ''' On control loop revisions 3 and below, compensation is bit 4 of IpcCtrlBits. The word is
    ''' re-read before the bit is changed so its other bits are written back as the drive holds
    ''' them. Higher revisions ignore the checkbox.
    ''' </summary>
    Private Async Sub chkDTC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Revisions.ControlLoop <= 3 Then
            Dim chk As CheckBox = CType(sender, CheckBox)
            Me.ctrlBits = Await GetValueAsync(ODList.IpcCtrlBits)
            SetBit(Me.ctrlBits, 4, chk.Checked)
            Me.agent.Write(ODList.IpcCtrlBits, Me.ctrlBits)
        End If
    End Sub
#End Region

#Region " btnStartTrace click "

    Private Async Sub btnStartTrace_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ModuleMotorControl.motorOperationFlag Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Return
        End If


        ttime = timeGetTime()
        DBG("startTime = " & ttime.ToString, True)
        ' Don't enable MotorOn/Off buttons
        freezeBtmControls(sender)

        ControlSendToBack(btnStartTrace)

        Dim Iq_ref As Single
        Dim Iq_meas As Single
        ' On revision 1 the measured current is the reference times WavePoint_TR, with both scaled
        ' down by 1000. Later revisions read both values directly.
        If Revisions.ControlLoop = 1 Then
            Iq_ref = Await GetValueAsync(ODList.HbIqRef) / 1000
            Iq_meas = Iq_ref * Await GetValueAsync(ODList.WavePoint_TR) / 1000
        Else
            Iq_ref = CSng(Await GetValueAsync(ODList.IpcIqRefLive))
            Iq_meas = CSng(Await GetValueAsync(ODList.IpmIqFdbF))
        End If

        ' txtTRTC is a percentage of the measured current. For example, 2.0 A measured with 50
        ' gives Amp = 1.0 A, so the second trigger level below becomes -0.5 A.
        Dim Amp As Single = Iq_meas * CDbl(Me.txtTRTC.Text) / 100 'Set the size of amplitude

        Dim ChNum As Integer = 3

        '###############################3
        Dim period As Single = 1 / CDbl(Me.txtTRFrequency.Text) 'The period per waveform
        ' 4096 / 3 is stored as 1365. The loop finds the smallest clock divider that keeps samples
        ' per period within that size. For example, a 10000 PWM frequency at 5 Hz gives 2000
        ' samples, which is too many; divider 2 gives 1000, so SmplCnt = 1000 and SmplClkDiv = 2.
        Dim WaveSize As Integer = 4096 / ChNum
        Dim samplecount As UInt16 = 1
        While (PWMFrequency * period / samplecount > WaveSize)
            samplecount += 1
        End While 'This part is to prevent Ctrl_SmplCnt > WaveSize
        '###############################3

        Dim WaveType As ModuleWaveGen.WaveType
        Dim cbText As String = Me.cbbWaveType.Text
        ' Text other than these three leaves WaveType at its default enum value.
        Select Case cbText
            Case "Square"
                WaveType = ModuleWaveGen.WaveType.Wave_Square
            Case "Triangle"
                WaveType = ModuleWaveGen.WaveType.Wave_Triangular
            Case "Sine"
                WaveType = ModuleWaveGen.WaveType.Wave_Sine
        End Select

        Dim Trace_Config As Log_Config
        With Trace_Config
            ' Captures d-axis reference, d-axis feedback and d-axis voltage demand, triggering on
            ' a rising edge of the reference.
            .ChSrc = New ChShowList(ChNum - 1) {}
            .ChSrc(0) = ChShowList.IdRef
            .ChSrc(1) = ChShowList.IdFdb
            .ChSrc(2) = ChShowList.VdDmd
            .SmplCnt = CUShort(PWMFrequency * period / samplecount)
            .SmplClkDiv = samplecount
            .SmplPretiger = 0
            .TrigCh = ChShowList.IdRef
            .TrigType = Trig_Type.RisingEdge
            .TrigLevel = New Single(1) {}
            .TrigLevel(0) = 0
            .TrigLevel(1) = Amp * -0.5
        End With

        SetLog(Trace_Config)                    ' Set up TRACE Registers

        Dim _wave_param As New Wave_Param
        With _wave_param
            .WaveMux = WaveMux.Wave2Id
            .WaveType = WaveType
            ' The generator amplitude is the plain fraction (50 becomes 0.5), not the
            ' current-scaled Amp used for triggering.
            .Amp = CDbl(Me.txtTRTC.Text) / 100
            .Freq = CSng(Me.txtTRFrequency.Text)
            .Offset = 0
        End With

        ' The trace registers and waveform are both configured before the reader task starts.
        Set_WaveGen(_wave_param)                ' Set up trace Wave Param
        StartTraceTask(Iq_meas, Trace_Mode.Cur)        ' Start a task thread to read TRACE Data
        pbTR.ColorBarBorder = Color.Blue           ' Set the progress bar to slim blue
        ControlVisible(Chart3, False)                    ' Make the chart invisible
        Main.CurrentRunningMode = Main.MotorRunningMode.CurrentTrace

    End Sub

#End Region

#Region "Pubilc Interface IActivate"
    Private Async Sub GetParam() Implements IActivate.GetParam
        ' All three reads are started before any is awaited, so they run together.
        Dim tsk8b = GetValueAsync(ODList.IpmFactorKpCur) ' Optimized for simultaneous fetch.
        Dim tsk8c = GetValueAsync(ODList.IpmFactorKiCur) ' Optimized for simultaneous fetch.
        Dim tsk8d = GetValueAsync(ODList.IpmFactorKpCurGffGff) ' Optimized for simultaneous fetch.
        ControlText(txtCurKp, CStr(Await tsk8b))
        ControlText(txtCurKi, CStr(Await tsk8c))
        ControlText(txtCurKpRFF, CStr(Await tsk8d))
    End Sub

    Private Async Sub ctrlLoopAutoSW() Implements IActivate.ctrlLoopAutoSW
        Dim tskCtrlBits = GetValueAsync(ODList.IpcCtrlBits)
        Dim tskIFdbLPFCoeff = GetValueAsync(ODList.IpmFactorIFdbLPFCoeff)
        Dim tskVDCLPFCoeff = GetValueAsync(ODList.IpmFactorVDCLPFCoeff)
        Dim tskVIn0LPFCoeff = GetValueAsync(ODList.IpmFactorVIn0LPFCoeff)
        Dim tskVIn0Offset = GetValueAsync(ODList.IpmFactorVIn0Offset)
        Dim tskVIn1LPFCoeff = GetValueAsync(ODList.IpmFactorVIn1LPFCoeff)
        Dim tskVIn1Offset = GetValueAsync(ODList.IpmFactorVIn1Offset)

        ' On revisions above 3, compensation is set by separate scale and threshold values. The
        ' scale is shown times 100, rounded to one decimal. The checkbox only mirrors whether that
        ' magnitude is nonzero and is disabled.
        If Revisions.ControlLoop > 3 Then
            ' Getting DeadTime Parameter
            Dim tskDeadTimeScale = GetValueAsync(ODList.DeadTimeScale)
            Dim tskDeadTimeThreshold = GetValueAsync(ODList.DeadTimeThreshold)

            Me.tlpDeadTimeComp.Visible = True

            ControlText(Me.txtDeadTimeMag, CStr(Math.Round(100 * Await tskDeadTimeScale, 1))) 'Just For GUI Display
            ControlText(Me.txtDeadTimeThrld, CStr(Await tskDeadTimeThreshold))

            ' set visibility for dead time enable/disabling
            If Val(Me.txtDeadTimeMag.Text) <> 0 Then
                CheckBoxChecked(chkDTC, True)
            Else
                CheckBoxChecked(chkDTC, False)
            End If

            ControlEnabled(chkDTC, False)
        Else

            ' On older revisions the checkbox is editable and reflects bit 4 of the control bits.
            ControlEnabled(chkDTC, True)
            Me.ctrlBits = Await tskCtrlBits
            CheckBoxChecked(chkDTC, GetBit(Me.ctrlBits, 4))
            Me.tlpDeadTimeComp.Visible = False
        End If

        ' NLfactor exists only from revision 4 on; otherwise its panel is disabled.
        If Revisions.ControlLoop >= 4 Then
            'Getting NLfactor
            Dim tskNLfactor = GetValueAsync(ODList.NLfactor)
            ControlText(Me.txtNLfactor, CStr(Await tskNLfactor))
            ControlEnabled(tlpNLfactor, True)
        Else
            ControlEnabled(tlpNLfactor, False)
        End If

        ControlText(txtIFdbLPFCoeff, CStr(Await tskIFdbLPFCoeff))
        ControlText(txtVDCLPFCoeff, CStr(Await tskVDCLPFCoeff))
        ControlText(txtVIn0LPFCoeff, CStr(Await tskVIn0LPFCoeff))
        ControlText(txtVIn0Offset, CStr(Await tskVIn0Offset))
        ControlText(txtVIn1LPFCoeff, CStr(Await tskVIn1LPFCoeff))
        ControlText(txtVIn1Offset, CStr(Await tskVIn1Offset))
    End Sub
#End Region

End Class
