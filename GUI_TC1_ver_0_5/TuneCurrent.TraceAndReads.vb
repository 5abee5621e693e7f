' Starts a current-loop trace from the tuning form and reads back current-loop gains and phase
' resistances for display. The trace handler reads drive values through ModuleDataReader and
' derives a trigger amplitude and a sample clock divider from them. It then configures the scope
' logger and the wave generator through ModuleTrace before it starts the trace task. The read-back
' methods start several asynchronous reads at once, await them, and pass the results to controls
' through ModuleCrossThreads. The DTC checkbox does a read-modify-write of the feature enable
' mask.
Imports System.Threading
Imports System.Threading.Tasks
Imports System.IO.Ports

Imports ComLib
Imports ComLib.Protocol
Imports ComLib.ComLibCommon
Imports ComLib.ComLibEnum
Imports ComLib.ComLibDataTypes
Imports GUI_TC1_ver_0_5.ModuleHeartBeat
Imports GUI_TC1_ver_0_5.ModuleScopeLogH
Imports GUI_TC1_ver_0_5.ModuleScopeLogger

Partial Public Class TuneCurrent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while the motor operation flag is set, or while HitRecover is already True.
    ''' </summary>
    Private Async Sub btnStartTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartTrace.Click

        Dim TRDuration As Single 'ms
        Dim Nsmpl As Single ' sampling times, count
        Dim ChCnt As Integer ' channel numbers
        Dim SmplClkDiv As UShort
        Dim fTrace As Single


        If ModuleMotorControl.motorOperationFlag Then
            ModuleCrossThreads.ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        If Not HitRecover Then
            Dim old As Object = HitRecover
            ' Exchange swaps the boxed local rather than HitRecover itself, so old ends up True
            ' and HitRecover is set to True; later clicks skip this block until HitRecover is
            ' cleared again.
            Dim Newval As Object = System.Threading.Interlocked.Exchange(old, True)
            HitRecover = CBool(old)

            ttime = TuneCurrent.timeGetTime()
            ModuleDebug.DBG("startTime = " & ttime.ToString, True)

            enableControls(False)
            ModuleCrossThreads.ControlSendToBack(btnStartTrace)
            ModuleCrossThreads.ControlEnabled(btnCancelTrace, False)

            If ModuleReadOnlyData.Revisions.ControlLoop = 1 Then
                ' With control loop revision 1, the reference value is divided by 1000 and then
                ' scaled by the vdc value over 1000. Other revisions use PH_U_ref and PH_U_vdc as
                ' they are read.
                TRDuration = Await ModuleDataReader.getValueAsync(ComLib.ODList.TR_PI_PH_U_i_dq_ref) / 1000
                fTrace = TRDuration * Await ModuleDataReader.getValueAsync(ComLib.ODList.TR_PI_PH_U_vdc) / 1000
            Else
                TRDuration = Await ModuleDataReader.getValueAsync(ComLib.ODList.PH_U_ref)
                fTrace = Await ModuleDataReader.getValueAsync(ComLib.ODList.PH_U_vdc)
            End If
            ' TRAmp is the txtTRTC percentage of fTrace, for example fTrace 4 at 25 percent gives
            ' 1. It is used only for the trigger level.
            Dim TRAmp As Single = fTrace * CDbl(txtTRTC.Text) / 100
            ChCnt = 3
            ' Nsmpl is one period of the test wave, 1 divided by the frequency.
            Nsmpl = 1 / CDbl(txtTRFrequency.Text)
            ' The 4096-sample buffer is shared by three channels, which gives CInt(1365.33) = 1365
            ' samples per channel.
            Dim MaxSmplCnt As Integer = CInt(4096 / ChCnt)
            SmplClkDiv = 1
            ' Finds the smallest divider that fits one period into the buffer. For example,
            ' PWMFrequency 20000 and frequency 10 give 2000 samples; divider 2 gives 1000, which
            ' is at most 1365.
            While PWMFrequency * Nsmpl / SmplClkDiv > MaxSmplCnt
                SmplClkDiv += 1
            End While

            Dim Wtype As ModuleWaveGen.WaveType
            ' Any other text leaves Wtype at the enum's default value.
            Select Case cbbWaveType.Text
                Case "Square" : Wtype = ModuleWaveGen.WaveType.Wave_Square
                Case "Triangle" : Wtype = ModuleWaveGen.WaveType.Wave_Triangular
                Case "Sine" : Wtype = ModuleWaveGen.WaveType.Wave_Sine
            End Select

            Dim LogPara As Log_Param
            ReDim LogPara.ChSrc(ChCnt - 1)
            LogPara.ChSrc(0) = ChShowList.IdRef
            LogPara.ChSrc(1) = ChShowList.IdFdb
            LogPara.ChSrc(2) = ChShowList.VdDmd
            ' Uses the same expression the loop tested, so the count is at most MaxSmplCnt.
            LogPara.SmplCnt = CUShort(PWMFrequency * Nsmpl / SmplClkDiv)
            LogPara.SmplClkDiv = SmplClkDiv
            LogPara.SmplPretiger = 0

            ' Triggers on a rising edge of IdRef with no pretrigger samples; the second level is
            ' minus half of TRAmp.
            LogPara.TrigCh = ChShowList.IdRef
            LogPara.TrigType = Trig_Type.RisingEdge
            ReDim LogPara.TrigLevel(1)
            LogPara.TrigLevel(0) = 0
            LogPara.TrigLevel(1) = -0.5 * TRAmp
            ModuleTrace.SetLog(LogPara)

            Dim TRPara As Wave_Param
            TRPara.WaveMux = ModuleWaveGen.WaveMux.Wave2Id
            TRPara.WaveType = Wtype
            ' The wave amplitude is the plain fraction (percent / 100), not scaled by fTrace.
            TRPara.Amp = CDbl(txtTRTC.Text) / 100
            TRPara.Freq = CSng(txtTRFrequency.Text)
            TRPara.Offset = 0

            ' The logger and the wave generator are both configured before StartTraceTask, which
            ' receives fTrace.
            ModuleTrace.Set_WaveGen(TRPara)

            ModuleTrace.StartTraceTask(fTrace, ModuleTrace.Trace_Mode.Cur)

            pbTR.ColorBarBorder = Color.Blue

            ModuleCrossThreads.ControlVisible(Chart3, False)
            ' The cancel button comes back after a second, off the UI thread.
            Task.Factory.StartNew(AddressOf enableBtnCancelTrace)
            Main.CurrentRunningMode = Main.MotorRunningMode.CurrentTrace
        End If

    End Sub

    Private Async Sub chkDTC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDTC.Click
        Dim data As Object

        If ModuleReadOnlyData.Revisions.ControlLoop <= 3 Then
            ' Reads the mask fresh, changes only bit 4 to the checkbox state and writes it back,
            ' so the other bits keep the values just read.
            Dim tbtn As CheckBox = sender
            ctrlBits = Await ModuleDataReader.getValueAsync(ODList.Feature_ENABLEMASK)
            data = ctrlBits
            ModuleBitOperator.SetBit(data, 4, tbtn.Checked)
            ctrlBits = data
            agent.Write(ODList.Feature_ENABLEMASK, ctrlBits, False)
        End If


    End Sub


    Private Async Sub updateResistanceUVW()
        If ModuleReadOnlyData.Revisions.Autotuner >= 3 Then

            ModuleCrossThreads.ControlVisible(pnlPhaseBalance, True)

            ' All four reads start before the first await, so they are in flight together. The
            ' labels then update in U, V, W order, rounded to two decimals.
            Dim ta As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.CST_Ua_Res)
            Dim tb As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.CST_Ub_Res)
            Dim tc As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.CST_Uc_Res)
            Dim WarningFlag As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.CST_PhaseBalance)
            ModuleCrossThreads.ControlText(lblResistanceU, "U : " & Math.Round(Await ta, 2) & " Ω")
            ModuleCrossThreads.ControlText(lblResistanceV, "V : " & Math.Round(Await tb, 2) & " Ω")
            ModuleCrossThreads.ControlText(lblResistanceW, "W : " & Math.Round(Await tc, 2) & " Ω")

            Dim WarnStatus As Single
            WarnStatus = Await WarningFlag
            ' Only a flag value of 1 shows Warning; any other value shows Balance.
            If WarnStatus = 1 Then
                lblPhaseBalanceResult.ForeColor = Color.Yellow
                ModuleCrossThreads.ControlText(lblPhaseBalanceResult, "Warning")
            Else
                lblPhaseBalanceResult.ForeColor = Color.GreenYellow
                ModuleCrossThreads.ControlText(lblPhaseBalanceResult, "Balance")
            End If

        End If
    End Sub

    Private Async Sub updateCurrentLoop()

        ' The three gain reads start together, then each is awaited in turn and written to its
        ' text box.
        Dim Kp As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.PI_PH_U_i_dq_Kp)
        Dim Ki As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.PI_PH_U_i_dq_Ki)
        Dim KpRFF As Task(Of Object) = ModuleDataReader.getValueAsync(ODList.PI_PH_U_i_dq_Kp_RFF)

        ModuleCrossThreads.ControlText(txtCurKp, Await Kp)
        ModuleCrossThreads.ControlText(txtCurKi, Await Ki)
        ModuleCrossThreads.ControlText(txtCurKpRFF, Await KpRFF)
    End Sub

End Class
