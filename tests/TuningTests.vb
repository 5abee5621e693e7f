Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib

''' <summary>
''' TuneCurrent, TuneVelocity, TunePosition and TuneGS, opened from Main's tree and run through their
''' own handlers against the stand-in drive: auto-tune, Bode plot, trace and their saves, gains and
''' filters, gain scheduling; and the guards against a test started while another runs.
''' </summary>
Public Class TuningTests

#Region "Helpers"
    ''' <summary>An entry's value on the drive, read as the program reads it.</summary>
    Private Shared Function Drive(index As ODList) As Double
        Return CDbl(ModuleDataReader.GetValueAsync(index).Result)
    End Function

    ''' <summary>Waits until the drive's entry holds value.</summary>
    Private Shared Sub DriveHolds(index As ODList, value As Double)
        Assert.True(WaitUntil(Function() Math.Abs(Drive(index) - value) < 0.0001), $"{index} = {value}")
    End Sub

    ''' <summary>A user's click on a check box.</summary>
    Private Shared Sub Click(box As CheckBox)
        Run(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty}))
    End Sub

    ''' <summary>Starts TuneCurrent's auto-tune from its tab, with 20 in ATTC and 100 to 1000 Hz.</summary>
    Private Shared Sub StartAutoTune(form As TuneCurrent)
        Run(Sub()
                form.tcBottom.SelectedTab = form.tpAT
                form.txtATTC.Text = "20"
                form.txtATFS.Text = "100"
                form.txtATFE.Text = "1000"
                form.btnStartTune.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Clicks a Save button and answers Mono's file dialog with a new file; returns its lines.</summary>
    Private Shared Function Save(button As Button, name As String) As String()
        Dim file = Path.Combine(Dir, name)
        ChooseFile(AddressOf button.PerformClick, file)
        Assert.True(WaitUntil(Function() IO.File.Exists(file)), "saved")
        Threading.Thread.Sleep(200)
        Return IO.File.ReadAllLines(file)
    End Function

    ''' <summary>Answers the warning the program shows (OK or Cancel) and returns its message.</summary>
    Private Shared Function Answer(ok As Boolean) As String
        Dim warning = CType(Shown("MyWarning"), MyWarning)
        Assert.NotNull(warning)
        Return Run(Function()
                       Dim message = warning.lblWarnMsg.Text
                       If ok Then warning.OK_Button.PerformClick() Else warning.Cancel_Button.PerformClick()
                       Return message
                   End Function)
    End Function

    ''' <summary>Points of a chart's series.</summary>
    Private Shared Function Points(chart As Chart, series As String) As Integer
        Return Run(Function() chart.Series(series).Points.Count)
    End Function

    ''' <summary>Waits until the running test has ended and the drive reports the motor off.</summary>
    Private Shared Sub Rested(Optional seconds As Integer = 20)
        Assert.True(WaitUntil(Function() Main.CurrentRunningMode = Main.MotorRunningMode.Rest AndAlso Not ModuleMotorControl.motorOperationFlag(), seconds), "rest")
    End Sub

    ''' <summary>The page, connected, once its activation has read the drive (check holds).</summary>
    Private Shared Function Opened(Of T As Form)(name As String, check As Func(Of T, Boolean)) As T
        Connect()
        Rested()
        Dim form = Page(Of T)(name)
        Assert.True(WaitUntil(Function() Run(Function() check(form))), "activated")
        Return form
    End Function
#End Region

#Region "TuneCurrent"
    <Fact>
    Public Sub CurrentAutoTuneWritesItsParametersAndShowsTheGainsTheDriveComputed()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Run(Sub() form.tcTop.SelectedTab = form.tpCurrentLoop)
        StartAutoTune(form)
        Assert.Equal(Main.MotorRunningMode.CurrentTune, Main.CurrentRunningMode)
        Assert.True(WaitUntil(Function() Run(Function() form.pbAT.Text) = "Done", 20), "done")
        Assert.True(WaitUntil(Function() Run(Function() form.txtCurKp.Text) = "1"), "gains shown")
        Assert.Equal("1", Run(Function() form.txtCurKi.Text))
        Rested()
        Assert.Equal(1.0, Drive(ODList.At_LoopSelection))
        Assert.Equal(0.2, Drive(ODList.At_SetPoint), 5)
        Assert.Equal(100.0, Drive(ODList.At_FreqStart))
    End Sub

    <Fact>
    Public Sub CurrentBodePlotDrawsGainAndPhaseFromTheDrivesSamplesAndSavesThem()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Run(Sub()
                form.tcBottom.SelectedTab = form.tpFR
                form.txtFRTC.Text = "20"
                form.txtFRFS.Text = "10"
                form.txtFRFE.Text = "1000"
                form.btnStartBodePlot.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Run(Function() form.pbFR.Text) = "Complete", 20), "complete")
        ' The stand-in answers a first-order low pass at 100 Hz, 20 points (tbFR) from 10 to 1000 Hz.
        Assert.True(WaitUntil(Function() Points(form.Chart1, "Gain") = 20), "drawn")
        Assert.Equal(20, Points(form.Chart2, "Phase"))
        ' Magnitudes in dB and phases in degrees: -20.04 dB and -84.29° at 1000 Hz.
        Assert.Equal(-0.04, Run(Function() form.Chart1.Series("Gain").Points(0).YValues(0)), 2)
        Assert.Equal(-20.04, Run(Function() form.Chart1.Series("Gain").Points(19).YValues(0)), 2)
        Assert.Equal(-84.29, Run(Function() form.Chart2.Series("Phase").Points(19).YValues(0)), 2)
        Assert.Equal(Main.MotorRunningMode.Rest, Main.CurrentRunningMode)

        Dim lines = Save(form.btnSaveBodePlot, "Current_BodePlot.txt")
        Assert.Equal("Freq;Gain;Phase", lines(0))
        Assert.Equal(21, lines.Length)
    End Sub

    <Fact>
    Public Sub CurrentTraceRunsEachWaveAndDrawsFeedbackAgainstDemandAndSavesIt()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Run(Sub() form.tcBottom.SelectedTab = form.tpTR)
        For Each wave In {"Square", "Triangle", "Sine"}
            Run(Sub()
                    form.txtTRTC.Text = "20"
                    form.txtTRFrequency.Text = "50"
                    form.cbbWaveType.Text = wave
                    form.btnStartTrace.PerformClick()
                End Sub)
            ' The generator gets the wave while the trace runs; the end of the trace resets it.
            Dim expected = {ModuleWaveGen.WaveType.Wave_Square, ModuleWaveGen.WaveType.Wave_Triangular, ModuleWaveGen.WaveType.Wave_Sine}(Array.IndexOf({"Square", "Triangle", "Sine"}, wave))
            Assert.True(WaitUntil(Function() Drive(ODList.WaveGen_Type) = expected, 20), wave)
            Rested()
            ' One period of 50 Hz at the 20 kHz PWM: 400 samples of demand and feedback.
            Assert.Equal(400, Points(form.Chart3, "CurFdb"))
            Assert.Equal(400, Points(form.Chart3, "CurDmd"))
        Next
        Assert.Equal(ModuleWaveGen.WaveType.Wave_Off, CType(Drive(ODList.WaveGen_Type), ModuleWaveGen.WaveType))

        Dim lines = Save(form.btnSaveTrace, "Current_Trace.txt")
        Assert.Equal("Time(ms);Feedback(A);Demand(A);VdDmd(V)", lines(0))
        Assert.Equal(401, lines.Length)
    End Sub

    <Fact>
    Public Sub CurrentGainsAndFiltersAreWrittenWhenCommitted()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Run(Sub() form.tcTop.SelectedTab = form.tpCurrentLoop)
        Type(form.txtCurKp, "2.5")
        DriveHolds(ODList.CLLKp, 2.5)

        Run(Sub() form.tcTop.SelectedTab = form.tpAdvancedOption)
        Assert.True(WaitUntil(Function() Run(Function() form.txtIFdbLPFCoeff.Text) <> ""), "advanced read")
        Type(form.txtIFdbLPFCoeff, "0.5")
        DriveHolds(ODList.CLLpfactor, 0.5)
        ' On this control-loop revision dead-time compensation is bit 4 of the loop's control bits.
        Dim bits = CInt(Drive(ODList.Feature_ENABLEMASK))
        Click(form.chkDTC)
        DriveHolds(ODList.Feature_ENABLEMASK, bits Xor 16)
        Click(form.chkDTC)
        DriveHolds(ODList.Feature_ENABLEMASK, bits)
    End Sub
#End Region

#Region "TuneVelocity"
    <Fact>
    Public Sub VelocityAutoTuneWritesItsLimitsAndShowsTheGainsTheDriveComputed()
        Dim form = Opened(Of TuneVelocity)("TuneVelocity", Function(f) f.txtVelKp.Text <> "")
        Run(Sub()
                form.tcTop.SelectedTab = form.tpVelocityLoopGain
                form.cbbGainSet.SelectedIndex = 0
                form.tcBottom.SelectedTab = form.tpAutoTune
            End Sub)
        ' The limits shown come from the drive's maximum velocity and quick-stop deceleration.
        Assert.True(WaitUntil(Function() Run(Function() form.txtDistanceLimit.Text <> "" AndAlso Not {"", "NaN"}.Contains(form.txtAccelerationLimit.Text))), "limits shown")
        Dim limits = Run(Function()
                             form.btnATStart.PerformClick()
                             Return {CDbl(form.txtDistanceLimit.Text), CDbl(form.txtATVelocityLimit.Text)}
                         End Function)
        Assert.Equal(Main.MotorRunningMode.VelocityTune, Main.CurrentRunningMode)
        Assert.True(WaitUntil(Function() Run(Function() form.pbAutoTune.Text) = "Done", 20), "done")
        Assert.True(WaitUntil(Function() Run(Function() form.txtVelKp.Text) = "1"), "gains shown")
        Rested()
        Assert.Equal(2.0, Drive(ODList.At_LoopSelection))
        ' Limits in user units go to the drive in counts.
        Assert.Equal(Fix(limits(0) * ModuleUnit.UnitToCnt_P), Drive(ODList.DP_Lim))
        Assert.Equal(Fix(limits(1) * ModuleUnit.UnitToCnt_V), Drive(ODList.VL_vLim))
        ' A limit typed within the drive's is taken.
        Type(form.txtAccelerationLimit, "30")
        Assert.Equal("30", Run(Function() form.txtAccelerationLimit.Text))
    End Sub

    <Fact>
    Public Sub VelocityBodePlotDrawsGainAndPhaseAndSavesThem()
        Dim form = Opened(Of TuneVelocity)("TuneVelocity", Function(f) f.txtVelKp.Text <> "")
        Run(Sub() form.tcBottom.SelectedTab = form.tpFrequencyResponse)
        Run(Sub()
                form.txtTestVelocity.Text = "10"
                form.btnBPStart.PerformClick()
            End Sub)
        Assert.Equal(Main.MotorRunningMode.VelocityBode, Main.CurrentRunningMode)
        Assert.True(WaitUntil(Function() Run(Function() form.pbBodePlot.Text) = "Complete", 20), "complete")
        Assert.True(WaitUntil(Function() Points(form.Chart1, "Gain") = 20), "drawn")
        Assert.Equal(20, Points(form.Chart2, "Phase"))
        Assert.Equal(Fix(10 * ModuleUnit.UnitToCnt_V), Drive(ODList.SetPoint_Var))

        Dim lines = Save(form.btnSaveBodePlot, "Velocity_BodePlot.txt")
        Assert.Equal("Freq;Gain;Phase", lines(0))
        Assert.Equal(21, lines.Length)
    End Sub

    <Fact>
    Public Sub VelocityTraceDrawsFeedbackAgainstDemandAndSavesIt()
        Dim form = Opened(Of TuneVelocity)("TuneVelocity", Function(f) f.txtVelKp.Text <> "")
        Run(Sub() form.tcBottom.SelectedTab = form.tpTimeResponse)
        Run(Sub()
                form.txtTRVelocityLimit.Text = "100"
                form.txtFrequency.Text = "50"
                form.cbbWaveType.Text = "Square"
                form.btnTraceStart.PerformClick()
            End Sub)
        Assert.Equal(Main.MotorRunningMode.VelocityTrace, Main.CurrentRunningMode)
        ' The trace sets the velocity target, then ramps the wave up before the logger starts.
        DriveHolds(ODList.vel_target, Fix(100 * ModuleUnit.UnitToCnt_V))
        Rested()
        Assert.Equal(400, Points(form.Chart3, "VelFdb"))
        Assert.Equal(400, Points(form.Chart3, "VelDmd"))
        Assert.Equal(400, Points(form.Chart3, "IqFdb"))

        Dim lines = Save(form.btnSaveTrace, "Velocity_Trace.txt")
        Assert.Equal("Time(ms);Vel_Feedback(cnt/s);Vel_Demand(cnt/s);Iq_Feedback(A)", lines(0))
        Assert.Equal(401, lines.Length)
    End Sub

    <Fact>
    Public Sub VelocityGainSetsBandwidthFiltersAndGainSchedulingAreWritten()
        Dim form = Opened(Of TuneVelocity)("TuneVelocity", Function(f) f.txtVelKp.Text <> "")
        ' The bandwidth slider suggests gains, and a Set button writes them to its gain set.
        Run(Sub() form.tcTop.SelectedTab = form.tpAutoCalculate)
        Assert.True(WaitUntil(Function() Run(Function() form.txt1stVelKp.Text) <> ""), "auto calculate read")
        Run(Sub() form.tbAutoCalculate.Value = 30)
        Assert.Equal(0.3, CDbl(Run(Function() form.txtACVelKp.Text)), 5)
        Run(Sub() form.btnSet2ndGain.PerformClick())
        DriveHolds(ODList.VS_CF2_KP1_F, 0.3)
        DriveHolds(ODList.VS_CF2_KI1_F, 0.00003)
        DriveHolds(ODList.BP_Ctrl_VS_CF2_F, 0.3)
        ' The gain set chosen is the one the Kp box writes.
        Run(Sub() form.tcTop.SelectedTab = form.tpVelocityLoopGain)
        Run(Sub() form.cbbGainSet.SelectedIndex = 2)
        Type(form.txtVelKp, "4")
        DriveHolds(ODList.VelKp_Set2_3252_06, 4)

        ' The simulated response is drawn over the Bode plot's range, 10 to 1000 Hz as the page starts.
        Run(Sub() form.tcTop.SelectedTab = form.tpFilter)
        Assert.True(WaitUntil(Function() Run(Function() form.txt1stFrequency.Text) <> ""), "filters read")
        Type(form.txt1stFrequency, "100")
        DriveHolds(ODList.FILTER0_FREQ, 100)
        Type(form.txt1stDamping, "0.5")
        Run(Sub() form.cbb1stType.SelectedIndex = 2)
        DriveHolds(ODList.FILTER0_FLAG, 2)
        Run(Sub() form.chkShowSimulator.Checked = True)
        Assert.Equal(991, Points(form.Chart1, "Simulator"))
        Assert.Equal(991, Points(form.Chart2, "Simulator"))

        Run(Sub() form.tcTop.SelectedTab = form.tpAdvanced)
        Assert.True(WaitUntil(Function() Run(Function() form.txtGSFactor.Text) <> ""), "advanced read")
        Dim bits = CInt(Drive(ODList.CTRLBITS_FILTERS))
        Run(Sub() form.chkUseGainScheduling.Checked = True)
        DriveHolds(ODList.CTRLBITS_FILTERS, bits Or 3)
        Run(Sub() form.chkUseGainScheduling.Checked = False)
        DriveHolds(ODList.CTRLBITS_FILTERS, bits And Not 3)
    End Sub
#End Region

#Region "TunePosition"
    <Fact>
    Public Sub PositionGainsAndFeedForwardAreWritten()
        Dim form = Opened(Of TunePosition)("TunePosition", Function(f) f.txtPosKp.Text <> "")
        Run(Sub() form.tcTop.SelectedTab = form.tpPositionLoop)
        Run(Sub() form.cbbGainSet.SelectedIndex = 1)
        Type(form.txtPosKp, "12")
        DriveHolds(ODList.PosKp2, 12)

        Run(Sub() form.tcTop.SelectedTab = form.tpAutoCalculate)
        Assert.True(WaitUntil(Function() Run(Function() form.txt1stPosKp.Text) <> ""), "auto calculate read")
        Run(Sub()
                form.tbAutoCalculate.Value = 50
                form.btn3rdSetGain.PerformClick()
            End Sub)
        ' 50 % of 10^0 Hz gives Kp = 2π · 0.5.
        DriveHolds(ODList.PosKp3, Math.Round(Math.PI, 4))
        DriveHolds(ODList.PosFreq, 0.5)

        ' The page shows the drive's feed-forward first; the slider then writes the user's value.
        Run(Sub() form.tcTop.SelectedTab = form.tpOther)
        Threading.Thread.Sleep(1000)
        Run(Sub() form.tbPrflVelKpFF.Value = 40)
        DriveHolds(ODList.PrflVelKpFF, 40)
    End Sub

    <Fact>
    Public Sub PositionTraceDrawsFeedbackAgainstReferenceAndSavesIt()
        Dim form = Opened(Of TunePosition)("TunePosition", Function(f) f.txtDistance.Text <> "")
        Run(Sub()
                form.txtDistance.Text = "10"
                form.txtVelocity.Text = "10"
                form.txtAcceleration.Text = "10"
                form.txtDeceleration.Text = "10"
                form.btnStartTrace.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Main.CurrentRunningMode = Main.MotorRunningMode.PositionTrace), "running")
        ' A relative move of the distance, in counts.
        DriveHolds(ODList.pp_target, Fix(10 * ModuleUnit.UnitToCnt_P))
        Rested()
        ' 4096 samples of three channels fit 1365 to a channel.
        Assert.Equal(1365, Points(form.Chart1, "PosFdb"))
        Assert.Equal(1365, Points(form.Chart1, "PosRef"))

        Dim lines = Save(form.btnSaveTrace, "Position_Trace.txt")
        Assert.Equal("Time;Feedback;Reference;Error", lines(0))
        Assert.Equal(1366, lines.Length)
    End Sub
#End Region

#Region "TuneGS"
    <Fact>
    Public Sub GainSchedulingModeSourceAndCopyOfAGainSetAreWritten()
        Dim form = Opened(Of TuneGS)("TuneGS", Function(f) f.txtVelKp2.Text <> "" AndAlso f.txtSwitch3rdGainPeriod.Text <> "")
        ' Set 1's gains, copied from its Copy button's menu onto set 3.
        Type(form.txtVelKp, "7")
        Type(form.txtPosIKd, "9")
        DriveHolds(ODList.Vel_Cur1_Kp, 7)
        Run(Sub() form.btn1stCopy.PerformClick())
        Assert.False(Run(Function() form.copyTo1stGain.Enabled))
        Run(Sub() form.copyTo3rdGain.PerformClick())
        DriveHolds(ODList.VelKp_Set2_3252_06, 7)
        DriveHolds(ODList.Pos_Vel_Kp + &H200 + 4, 9)
        Assert.True(WaitUntil(Function() Run(Function() form.txtVelKp2.Text) = "7"), "set 3 shown")
        Run(Sub() form.cms.Close())

        ' The mode and the switch source are written when the user picks them.
        Dim commit = Sub(box As ComboBox, index As Integer)
                         Run(Sub()
                                 box.SelectedIndex = index
                                 GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
                             End Sub)
                     End Sub
        commit(form.cbbMode, 4)
        DriveHolds(ODList.GS_GainMode, 4)
        Assert.True(Run(Function() form.gbSource.Visible AndAlso form.tlpBottom.Visible))
        commit(form.cbbSwitchSource, 1)
        DriveHolds(ODList.GS_SwitchSrc, 1)
        Assert.Equal("cnt", Run(Function() form.lblSwitchLevelUnit.Text))
    End Sub
#End Region

#Region "Guards"
    <Fact>
    Public Sub LeavingTheTabMidTestAsksAndOnlyOKCancelsItLeavingThePageCancelsIt()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Dim startTune = Sub()
                            ' The start button too waits out its click guard after a cancel.
                            Assert.True(WaitUntil(Function() Run(Function() form.btnStartTune.Enabled)), "start enabled")
                            StartAutoTune(form)
                            ' The cancel button comes back once the start's click guard has passed.
                            Assert.True(WaitUntil(Function() Run(Function() form.btnCancelTune.Enabled)), "running")
                        End Sub
        ' Cancel keeps the tab and the test runs on to its end.
        startTune()
        MainWindow.BeginInvoke(New Action(Sub() form.tcBottom.SelectedTab = form.tpFR))
        Assert.Equal(Main.WarningStr_QuitActionGoTabpage, Answer(False))
        Assert.True(WaitUntil(Function() Run(Function() form.tcBottom.SelectedTab.Name) = "tpAT"), "stays")
        Assert.True(WaitUntil(Function() Run(Function() form.pbAT.Text) = "Done", 20), "ran on")
        Rested()

        ' OK leaves the tab and cancels the test.
        startTune()
        MainWindow.BeginInvoke(New Action(Sub() form.tcBottom.SelectedTab = form.tpFR))
        Assert.Equal(Main.WarningStr_QuitActionGoTabpage, Answer(True))
        Assert.True(WaitUntil(Function() Run(Function() form.pbAT.Text) = "Cancelled"), "cancelled")
        Assert.Equal("tpFR", Run(Function() form.tcBottom.SelectedTab.Name))
        Assert.Equal(Main.MotorRunningMode.Rest, Main.CurrentRunningMode)
        Assert.True(Run(Function() form.pnlAT.Controls(0) Is form.btnStartTune))

        ' Leaving the page from Main's tree cancels the test without asking.
        startTune()
        Page(Of TuneVelocity)("TuneVelocity")
        Assert.True(WaitUntil(Function() Run(Function() form.pbAT.Text) = "Cancelled"), "cancelled on leaving")
        Assert.Equal(Main.MotorRunningMode.Rest, Main.CurrentRunningMode)
    End Sub

    <Fact>
    Public Sub NoTestStartsWhileTheMotorIsOn()
        Dim form = Opened(Of TuneCurrent)("TuneCurrent", Function(f) f.txtCurKp.Text <> "")
        Run(Sub() form.tcBottom.SelectedTab = form.tpAT)
        ' The motor switched on at the drive, as another page or the drive's own enable does.
        RS232Agent.Instance.Write(ODList.pwm_control_disable, 1, False)
        Try
            Assert.True(WaitUntil(Function() ModuleMotorControl.motorOperationFlag()), "motor on")
            MainWindow.BeginInvoke(New Action(AddressOf form.btnStartTune.PerformClick))
            Assert.Equal(Main.WarningStr_MotorOffTryAgain, Answer(True))
            Assert.Equal(Main.MotorRunningMode.Rest, Main.CurrentRunningMode)
            Assert.True(Run(Function() form.pnlAT.Controls(0) Is form.btnStartTune))
        Finally
            RS232Agent.Instance.Write(ODList.pwm_control_disable, 0, False)
            Rested()
        End Try
    End Sub
#End Region
End Class
