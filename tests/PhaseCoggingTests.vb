Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' TunePhase (phase find, auto-phasing, Hall edges and theta table, phasing mode and commutation
''' bits) and CoggingCmp (measure, DFT, apply, manual harmonics, export), opened from Main's tree
''' and run through their own handlers against the stand-in drive.
''' </summary>
Public Class PhaseCoggingTests

#Region "Helpers"
    ''' <summary>An entry's value on the drive, read as the program reads it.</summary>
    Private Shared Function Drive(index As ODList) As Double
        Return CDbl(ModuleDataReader.GetValueAsync(index).Result)
    End Function

    ''' <summary>Waits until the drive's entry holds value (within 0.001).</summary>
    Private Shared Sub DriveHolds(index As ODList, value As Double, Optional within As Double = 0.001)
        WaitUntil(Function() Math.Abs(Drive(index) - value) <= within)
        Assert.InRange(Drive(index), value - within, value + within)
    End Sub

    ''' <summary>Types text into a box the page binds and presses Enter, as a user commits it.</summary>
    Private Shared Sub Commit(box As TextBox, text As String)
        Run(Sub()
                box.Focus()
                box.Text = text
                Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            End Sub)
    End Sub

    ''' <summary>Calls control's protected On… method, as a user's click or choice does.</summary>
    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Connects and opens a page from Main's tree, once its activation's reads have shown what
    ''' read tells of; SelectForm activates a page twice, so the other run is given time to end.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)(name As String, read As Func(Of T, Boolean)) As T
        Connect()
        Dim form = Page(Of T)(name)
        Assert.True(WaitUntil(Function() Run(Function() read(form))), "activated")
        Threading.Thread.Sleep(500)
        Return form
    End Function

    ''' <summary>TunePhase, once it shows the drive's phasing mode.</summary>
    Private Shared Function TunePhasePage() As TunePhase
        Return Opened(Of TunePhase)("TunePhase", Function(f) f.cbbPhasingMode.SelectedIndex >= 0)
    End Function

#End Region

    ''' <summary>
    ''' Start Phase Find runs the drive's phase-find task and follows its status bits, finding then
    ''' found, to Done.
    ''' </summary>
    <Fact>
    Public Sub PhaseFindRunsTheDrivesTaskUntilThePhaseIsFound()
        Dim form = TunePhasePage()
        Dim seen As New Concurrent.ConcurrentQueue(Of ModulePhaseFind.PhaseFindSts)
        Dim onStatus As ModulePhaseFind.PhaseFindStatusEventHandler = Sub(sts) seen.Enqueue(sts)
        AddHandler ModulePhaseFind.PhaseFindStatus, onStatus
        Run(Sub() form.btnStartPhaseFind.PerformClick())
        Assert.True(WaitUntil(Function() seen.Contains(ModulePhaseFind.PhaseFindSts.PhaseFindDone), 15), "done")
        RemoveHandler ModulePhaseFind.PhaseFindStatus, onStatus
        Assert.Equal({ModulePhaseFind.PhaseFindSts.CheckingMotor, ModulePhaseFind.PhaseFindSts.CheckingPhase, ModulePhaseFind.PhaseFindSts.FindingPhase, ModulePhaseFind.PhaseFindSts.PhaseFindDone}, seen.Distinct().Take(4).ToArray())
        Assert.True(WaitUntil(Function() Run(Function() form.pbPhaseFind.Position) = 100))
        Assert.Equal("Phase Find Done", Run(Function() form.pbPhaseFind.Text))
        Assert.Equal(1, CInt(Drive(ODList.Fault)) And 3)
        Assert.True(Run(Function() form.pnlPhaseFind.Controls(0) Is form.btnStartPhaseFind))
    End Sub

    ''' <summary>
    ''' Start Auto Phase writes the test parameters (the page's starting values, nothing typed) and
    ''' asks, once the drive has been pushed, for a confirmation: AutoPhaseConfirm's Cancel stops
    ''' the run; its Yes lets the drive go through its states to Done, and the page shows the pole
    ''' pitch cycle found.
    ''' </summary>
    <Fact>
    Public Sub AutoPhasingIsConfirmedOrCancelledAndShowsThePolePitchFound()
        Dim form = TunePhasePage()
        Dim start = Function() As AutoPhaseConfirm
                        Run(Sub() form.btnStartAutoPhase.PerformClick())
                        Return CType(Shown("AutoPhaseConfirm"), AutoPhaseConfirm)
                    End Function
        Dim cancel = start()
        Run(Sub() cancel.btnCancel.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.pbAutoPhase.Text) = "Auto Phase Cancelled"), "cancelled")
        Assert.True(WaitUntil(Function() Run(Function() form.pnlAutoPhase.Controls(0) Is form.btnStartAutoPhase)))

        Dim seen As New Concurrent.ConcurrentQueue(Of ModuleAutoPhase.AutoPhaseFSM)
        Dim onStatus As ModuleAutoPhase.AutoPhaseStatusEventHandler = Sub(sts) seen.Enqueue(sts.FSM)
        AddHandler ModuleAutoPhase.AutoPhaseStatus, onStatus
        Dim confirm = start()
        Assert.NotNull(confirm)
        Assert.Equal(1000, Drive(ODList.MotorControl_TestRampTime))
        Run(Sub() confirm.btnYes.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.txtActualPolePitchCycle.Text) = "1000", 15), "done")
        RemoveHandler ModuleAutoPhase.AutoPhaseStatus, onStatus
        ' The drive's states as the page polled them: pushed, confirmed, on through to Done.
        Dim states = seen.Where(Function(f) f <> 0).Distinct().ToArray()
        Assert.Equal({ModuleAutoPhase.AutoPhaseFSM.WaitPush, ModuleAutoPhase.AutoPhaseFSM.WaitConfirm}, states.Take(2).ToArray())
        Assert.Equal(ModuleAutoPhase.AutoPhaseFSM.AutoPhaseDone, states.Last())
        Assert.Equal(states.OrderBy(Function(f) f).ToArray(), states)
        Assert.Equal("Auto Phase Done", Run(Function() form.pbAutoPhase.Text))
        Assert.False(Run(Function() confirm.Visible))
    End Sub

    ''' <summary>
    ''' With Hall sensors, a manual capture while the rotor turns, Auto Search Edge and Auto Apply
    ''' Edge write each Hall transition and the middle of each Hall state to the theta table; a
    ''' value typed into the table is written too.
    ''' </summary>
    <Fact>
    Public Sub HallCaptureAppliesTheEdgesAndTheTableTakesTypedValues()
        Connect()
        RS232Agent.Instance.Write(ODList.hallSource, 1) ' as Feedback's Hall source sets it
        Try
            Dim form = TunePhasePage()
            Assert.True(WaitUntil(Function() Run(Function() form.tcHall.Visible)), "Hall")
            Run(Sub()
                    form.tcHall.SelectedIndex = 1
                    form.btnManualStart.PerformClick()
                End Sub)
            Threading.Thread.Sleep(8000)
            Run(Sub()
                    form.btnManualStop.PerformClick()
                    form.btnAutoSearchEdge.PerformClick()
                    form.btnAutoApplyEdge.PerformClick()
                End Sub)
            ' The stand-in's Hall codes 1, 3, 2, 6, 4, 5 change every 60 degrees from 0.3 rad.
            DriveHolds(ODList.TW13, 0.3 + Math.PI / 3, 0.1)
            DriveHolds(ODList.TW31, Drive(ODList.TW13))
            DriveHolds(ODList.TW15, 0.3, 0.1)
            DriveHolds(ODList.TW11, 0.3 + Math.PI / 6, 0.1)
            DriveHolds(ODList.TW55, 0.3 - Math.PI / 6 + 2 * Math.PI, 0.1)
            DriveHolds(ODList.TW00, -1)

            ' The table shows what was applied before a value is typed over it.
            Dim applied = CStr(CSng(Drive(ODList.TW31)))
            Run(Sub() form.tcHall.SelectedIndex = 0)
            Assert.True(WaitUntil(Function() Run(Function() form.txtH31.Text) = applied), "table")
            Commit(form.txtH31, "1.5")
            DriveHolds(ODList.TW13, 1.5)
            DriveHolds(ODList.TW31, 1.5)
        Finally
            RS232Agent.Instance.Write(ODList.hallSource, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The phasing mode is written as the drive's init mode and turns the mode page; each
    ''' commutation check box sets its own bit of the configuration word and leaves the others.
    ''' </summary>
    <Fact>
    Public Sub PhasingModeAndCommutationBitsAreWritten()
        Dim form = TunePhasePage()
        Run(Sub()
                form.cbbPhasingMode.SelectedIndex = 1
                Raise(form.cbbPhasingMode, "OnSelectionChangeCommitted", EventArgs.Empty)
            End Sub)
        DriveHolds(ODList.IG, 1)
        Assert.Equal(1, Run(Function() form.tcMode.SelectedIndex))
        Run(Sub() Raise(form.chkHallCommu, "OnClick", EventArgs.Empty))
        DriveHolds(ODList.cfgBits, &H40)
        Run(Sub() Raise(form.chkAutoPhase, "OnClick", EventArgs.Empty))
        DriveHolds(ODList.cfgBits, &H48)
        Run(Sub()
                Raise(form.chkHallCommu, "OnClick", EventArgs.Empty)
                form.cbbPhasingMode.SelectedIndex = 0
                Raise(form.cbbPhasingMode, "OnSelectionChangeCommitted", EventArgs.Empty)
            End Sub)
        DriveHolds(ODList.cfgBits, &H8)
        DriveHolds(ODList.IG, 0)
        Run(Sub() Raise(form.chkAutoPhase, "OnClick", EventArgs.Empty))
        DriveHolds(ODList.cfgBits, 0)
    End Sub

    ''' <summary>
    ''' Start measures the torque per degree while the motor moves over a harmonic period and a
    ''' quarter, to the move's end; the DFT tab ranks the stand-in's harmonics 6, 12 and 18 first,
    ''' Apply Top 3 writes what it lists, a phase typed by hand is written as typed, and Export
    ''' saves the curves.
    ''' </summary>
    <Fact>
    Public Sub CoggingMeasuresTheCurveAndAppliesItsThreeLargestHarmonics()
        Dim form = Opened(Of CoggingCmp)("CoggingCmp", Function(f) f.lblCostingTime.Text <> "")
        Commit(form.txtPosPer, "3600")
        DriveHolds(ODList.MCP1_CoggingCompensation_CycleWidth, 3600)
        Dim start = Drive(ODList.PositionActualValue)
        Run(Sub()
                form.txtMoveLength.Text = "4.5"
                form.txtMoveVelocity.Text = "0.25"
                form.txtAcceleration.Text = "1"
                Raise(form.txtAcceleration, "OnLostFocus", EventArgs.Empty)
            End Sub)
        Assert.Equal("18.2 s", Run(Function() form.lblCostingTime.Text))
        Run(Sub() form.btnStart.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.btnAbort.Enabled), 10), "started")
        Assert.True(WaitUntil(Function() Run(Function() form.btnStart.Enabled), 60), "measured")
        ' The run ends once the move has arrived (target reached), on its last step.
        Assert.Equal(start + 4500, Drive(ODList.PositionActualValue))
        Assert.Equal("4 / 4.5", Run(Function() form.pbMoveProgress.Text))

        Run(Sub() form.tbcChart.SelectedIndex = 1)
        Dim top = Run(Function() form.dgvDFT.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CDbl(c.Value)).ToArray()).ToArray())
        Assert.Equal({6.0, 12, 18}, top.Select(Function(r) r(0)))
        ' 0.4 A; degrees the samples missed read as no torque and pull it down.
        Assert.InRange(top(0)(1), 0.2, 0.42)
        Run(Sub() form.btnDFTApply.PerformClick())
        DriveHolds(ODList._3305985, 6)
        DriveHolds(ODList._3305986, top(0)(1), 0.0001)
        DriveHolds(ODList._3305987, top(0)(2), 0.0001)
        DriveHolds(ODList._3305989, 12)

        Commit(form.txtPhase_3, "0.7")
        DriveHolds(ODList._3305995, 0.7)

        Dim file = Path.Combine(Dir, "CoggingOutput.txt")
        Run(Sub() form.tbcChart.SelectedIndex = 0)
        ChooseFile(Sub() form.btnExport.PerformClick(), file)
        Assert.True(WaitUntil(Function() IO.File.Exists(file)), "exported")
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal("Degree;Measurement;Compensation;Result", lines(0))
        Assert.Equal(361, lines.Length)
    End Sub

    ''' <summary>
    ''' CoggingCmp's DFT of a 360-point curve the test builds from three harmonics and an offset:
    ''' each harmonic's bin holds its amplitude and the phase that CalculatingPoint's
    ''' amp * sin(order * rad + phase) needs, and a bin with no harmonic holds nothing.
    ''' </summary>
    <Fact>
    Public Sub DftOfACurveGivesEachHarmonicsAmplitudeAndPhase()
        Dim harmonics = {(Order:=3, Amp:=0.1, Phase:=4.0), (Order:=6, Amp:=0.4, Phase:=0.7), (Order:=12, Amp:=0.2, Phase:=2.1)}
        Dim curve(359) As Double
        For degree = 0 To 359
            curve(degree) = 0.05
            For Each h In harmonics
                curve(degree) += h.Amp * Math.Sin(h.Order * degree * Math.PI / 180 + h.Phase)
            Next
        Next

        Dim dft = ModuleDFT.Calculate_DFT3(curve, 1, False)

        For Each h In harmonics
            Assert.Equal(h.Amp, dft(1)(h.Order), 4)
            Assert.Equal(h.Phase, dft(2)(h.Order), 4)
        Next
        Assert.Equal(0, dft(1)(5), 4)
        Assert.Equal(180, dft(1).Length)
    End Sub

End Class
