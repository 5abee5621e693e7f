Imports System.IO
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' TrialRun (modes, motor on, run, reverse, zero, repetitive A/B moves, the error-map shift move),
''' ErrorLog, ShowIOStatus and the set-up Wizard, opened from Main
''' and run through their own handlers against the stand-in drive.
''' </summary>
Public Class TrialRunTests

#Region "Helpers"
    ''' <summary>An entry's value on the drive, read as the program reads it.</summary>
    Private Shared Function Drive(index As ODList) As Double
        Return CDbl(ModuleDataReader.GetValueAsync(index).Result)
    End Function

    ''' <summary>The open form of type T, once it shows (Nothing after 10 s).</summary>
    Private Shared Function Shown(Of T As Form)() As T
        Dim found As T = Nothing
        WaitUntil(Function()
                      found = Run(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible))
                      Return found IsNot Nothing
                  End Function)
        Return found
    End Function

    ''' <summary>Main's motor state, from the heartbeat.</summary>
    Private Shared Function MotorIsOn() As Boolean
        Return ModuleMotorControl.motorOperationFlag()
    End Function

    ''' <summary>
    ''' TrialRun opened afresh from Main's tree, once its activation has shown the drive's mode (a
    ''' mode chosen before that would be overwritten).
    ''' </summary>
    Private Shared Function Opened() As TrialRun
        Connect()
        Page(Of Communication)("Communication")
        Dim shown As New Threading.ManualResetEventSlim()
        Dim handler As EventHandler = Sub(s, e) If CType(s, ComboBox).SelectedIndex <> -1 Then shown.Set()
        Dim form = Run(Function()
                           Dim f = Page(Of TrialRun)("TrialRun")
                           AddHandler f.cbbControlMode.SelectedIndexChanged, handler
                           Return f
                       End Function)
        Assert.True(shown.Wait(10000), "activated")
        Run(Sub() RemoveHandler form.cbbControlMode.SelectedIndexChanged, handler)
        Return form
    End Function

    ''' <summary>TrialRun, connected, with mode chosen and the motor switched on by its own button.</summary>
    Private Shared Function MotorOnIn(mode As Integer) As TrialRun
        Dim form = Opened()
        Run(Sub()
                form.cbbControlMode.SelectedIndex = mode
                form.btnMotorOn.PerformClick()
            End Sub)
        Assert.True(WaitUntil(AddressOf MotorIsOn), "motor on")
        Return form
    End Function

    ''' <summary>Switches the motor off from Main's tool strip and waits for the heartbeat to tell.</summary>
    Private Shared Sub MotorOffFromMain()
        Run(Sub() MainWindow.tsbMotorOff.PerformClick())
        Assert.True(WaitUntil(Function() Not MotorIsOn()), "motor off")
    End Sub
#End Region

#Region "TrialRun"
    ''' <summary>
    ''' Each mode shows its page alone (the voltage modes share the last) and allows Motor ON up to
    ''' Profile Torque; in Direct Velocity, Run and Reverse send the typed speed in counts, and Zero
    ''' clears the following error.
    ''' </summary>
    <Fact>
    Public Sub ModesRunReverseAndZeroReachTheDrive()
        Dim form = Opened()
        For mode = 8 To 0 Step -1
            Run(Sub() form.cbbControlMode.SelectedIndex = mode)
            Assert.Equal({Math.Min(mode, 6)}, Run(Function() Enumerable.Range(0, 7).Where(Function(i) form.tcMode.TabPages(i).Visible).ToArray()))
            Assert.Equal(mode <= 5, Run(Function() form.btnMotorOn.Enabled))
        Next
        MotorOnIn(1)
        ' Run is enabled by the page's own heartbeat handler, after the motor-on flag.
        Assert.True(WaitUntil(Function() Run(Function() form.btnRun.Enabled)), "run enabled")
        Dim counts = Fix(5 * ModuleUnit.UnitToCnt_V)
        Run(Sub()
                form.txtDVTV.Text = "5"
                form.btnRun.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Drive(ODList.vel_target) = counts), "run")
        Run(Sub() form.btnReverse.PerformClick())
        Assert.True(WaitUntil(Function() Drive(ODList.vel_target) = -counts), "reverse")
        Assert.Equal("-5", Run(Function() form.txtDVTV.Text))
        Run(Sub() form.btnMotorOn.PerformClick())
        Assert.True(WaitUntil(Function() Not MotorIsOn()), "motor off")
        ComLib.RS232Agent.Instance.Write(ODList.CmdFollowingError, 7, False)
        Assert.True(WaitUntil(Function() Drive(ODList.CmdFollowingError) = 7))
        Run(Sub() form.btnZero.PerformClick())
        Assert.True(WaitUntil(Function() Drive(ODList.CmdFollowingError) = 0), "zero")
        Assert.Equal("0", Run(Function() form.txtDPTP.Text))
        Assert.True(Run(Function() ComLib.RS232Agent.Instance.IsConnected), "link kept")
    End Sub

    ''' <summary>
    ''' Profile Position with repetition: A, then B once A is reached, until Main switches the
    ''' motor off (Main.MotorOffEvent ends the repetition and shows Motor ON on the page's button).
    ''' </summary>
    <Fact>
    Public Sub RepeatedABMovesStopWhenMainSwitchesTheMotorOff()
        Dim form = MotorOnIn(3)
        Dim a = Fix(1 * ModuleUnit.UnitToCnt_P), b = Fix(2 * ModuleUnit.UnitToCnt_P)
        ' Profile velocity and acceleration within the drive's maxima are taken.
        Type(form.txtPPPV, "10")
        Type(form.txtPPPA, "100")
        Assert.True(WaitUntil(Function() Drive(ODList.ProfileAcceleration) = Fix(100 * ModuleUnit.UnitToCnt_A)), "acceleration")
        Run(Sub()
                form.txtPP_AbsPosA.Text = "1"
                form.txtPP_AbsPosB.Text = "2"
                form.txtPPDwellTime.Text = "0"
                form.chkPPAbsoluteRepetitive.Checked = True
                form.btnPP_AbsMoveToPosA.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Drive(ODList.pp_target) = a), "A")
        Assert.True(WaitUntil(Function() Drive(ODList.pp_target) = b), "B")
        Assert.True(WaitUntil(Function() Drive(ODList.pp_target) = a), "A again")
        Assert.Equal(Main.MotorRunningMode.TrialRunRepeating, Main.CurrentRunningMode)
        MotorOffFromMain()
        Assert.True(WaitUntil(Function() Main.CurrentRunningMode = Main.MotorRunningMode.Rest), "stopped")
        Assert.False(Run(Function() form.timerPPmodeDwellTime.Enabled))
        Assert.True(WaitUntil(Function() Run(Function() form.btnMotorOn.Text) = "Motor ON"), "button shows Motor ON")
    End Sub
    <Fact>
    Public Sub ShiftMoveCalibratesFromSettingEMAndLinksBack()
        Connect()
        Dim em = Page(Of SettingEM)("SettingEM")
        Run(Sub() em.btnCalibrate.PerformClick())
        Assert.Equal("TrialRun", Run(Function() MainWindow.currentForm))
        Dim form = Run(Function() Application.OpenForms.OfType(Of TrialRun).First())
        Assert.True(Run(Function() form.gbCalibr.Visible), "calibration shown")
        Run(Sub() form.chkFillErrMapData.Checked = True)
        Assert.Equal(Run(Function() CStr(form.calbr_Parti)), Run(Function() form.txtShiftTimes.Text))
        Run(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.llabBackErrM, {New LinkLabelLinkClickedEventArgs(form.llabBackErrM.Links(0))}))
        Assert.Equal("SettingEM", Run(Function() MainWindow.currentForm))
        Assert.False(Run(Function() form.gbCalibr.Visible))
    End Sub
#End Region

#Region "ErrorLog, ShowIOStatus"
    ''' <summary>
    ''' Leaves the stand-in drive for a second one on tty{name}, started with args (a fault code and
    ''' its delay), and connects to it from Communication; returns Communication.
    ''' </summary>
    Private Shared Function ConnectToSecondDrive(name As String, args As String) As Communication
        Run(Sub() ComLib.RS232Agent.Instance.Close(True))
        Dim host = Process.GetCurrentProcess().Id
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StandInDrive.exe")
        Process.Start("sh", $"-c ""socat pty,raw,echo=0,link={Dir}/tty{name} pty,raw,echo=0,link={Dir}/{name}.pty & s=$!; sleep 1; mono {exe} {Dir}/{name}.pty {args} & d=$!; while kill -0 {host} 2>/dev/null; do sleep 1; done; kill $d $s""")
        Assert.True(WaitUntil(Function() File.Exists(Path.Combine(Dir, name & ".pty"))))
        Threading.Thread.Sleep(1500)
        Dim com = Page(Of Communication)("Communication")
        Run(Sub()
                com.btnSearchPort.PerformClick()
                com.cbbPort.SelectedIndex = com.cbbPort.FindStringExact(Path.Combine(Dir, "tty" & name))
                com.btnConnect.PerformClick()
            End Sub)
        Assert.True(WaitUntil(Function() Run(Function() com.btnDisconnect.Enabled), 30), "connect")
        Return com
    End Function

    ''' <summary>Disconnects from Communication and waits for the link to end.</summary>
    Private Shared Sub Disconnect(com As Communication)
        Run(Sub() com.btnDisconnect.PerformClick())
        WaitUntil(Function() Not Run(Function() ComLib.RS232Agent.Instance.IsConnected))
    End Sub

    ''' <summary>
    ''' A second stand-in started with a fault and connected before the log is first opened: the log
    ''' lists its record, dated by the drive's clock read at the connect; Clear Fault clears it.
    ''' </summary>
    <Fact>
    Public Sub ErrorLogListsTheFaultAndClearFaultClearsIt()
        Dim com = ConnectToSecondDrive("FAULT", "3210")
        Try
            Dim form = Page(Of ErrorLog)("ErrorLog")
            Assert.True(WaitUntil(Function() Run(Function() form.dgvError.RowCount) = 1), "history")
            Assert.Equal("0x3210", Run(Function() CStr(form.dgvError.Rows(0).Cells(1).Value)))
            ' The stand-in's clock and the record's time read 0, so the fault is dated at the connect.
            Dim time = Date.ParseExact(Run(Function() CStr(form.dgvError.Rows(0).Cells(0).Value)), "yyyy/MM/dd/HH:mm:ss", Nothing)
            Assert.InRange(time, Now.AddMinutes(-2), Now)
            ' The error handler polls the fault code while the heartbeat shows a fault.
            Dim codes As New Concurrent.ConcurrentQueue(Of ModuleErrorHandler.ErrorCode_List)
            AddHandler ModuleErrorHandler.NewError, AddressOf codes.Enqueue
            Assert.True(WaitUntil(Function() codes.Contains(&H3210)), "fault polled")
            Run(Sub() form.btnClearFault.PerformClick())
            Assert.True(WaitUntil(Function() Drive(ODList.ErrorState) = 0), "cleared")
            Assert.True(WaitUntil(Function() Not Run(Function() form.btnClearFault.Enabled)), "fault gone")
            RemoveHandler ModuleErrorHandler.NewError, AddressOf codes.Enqueue
        Finally
            Disconnect(com)
        End Try
    End Sub

    ''' <summary>
    ''' Motor off on fault (Preference): a fault that arrives while the motor is on switches it off.
    ''' </summary>
    <Fact>
    Public Sub AFaultSwitchesTheMotorOff()
        Dim com = ConnectToSecondDrive("LATEFAULT", "3210 15")
        Try
            Dim pref = Page(Of Preference)("Preference")
            Run(Sub() pref.chkErrorMotorOff.Checked = True)
            ComLib.RS232Agent.Instance.Write(ODList.pwm_control_disable, 1, False)
            Assert.True(WaitUntil(AddressOf MotorIsOn), "motor on")
            Assert.Equal(0.0, Drive(ODList.ErrorState))
            Assert.True(WaitUntil(Function() Drive(ODList.ErrorState) <> 0, 20), "fault")
            Assert.True(WaitUntil(Function() Not MotorIsOn()), "motor off")
            ' Cleared before the link ends, as a user would: phase find stops while a fault is known.
            Dim codes As New Concurrent.ConcurrentQueue(Of ModuleErrorHandler.ErrorCode_List)
            AddHandler ModuleErrorHandler.NewError, AddressOf codes.Enqueue
            ModuleErrorHandler.ClearFault()
            Assert.True(WaitUntil(Function() codes.Contains(ModuleErrorHandler.ErrorCode_List.EC_301_NoError)), "fault ended")
            RemoveHandler ModuleErrorHandler.NewError, AddressOf codes.Enqueue
        Finally
            Disconnect(com)
        End Try
    End Sub

    <Fact>
    Public Sub IOStatusShowsTheDrivesPins()
        Connect()
        Dim form = Page(Of ShowIOStatus)("ShowIOStatus")
        Dim pins = ModuleReadOnlyData.DInPinCnt.Sum()
        Assert.True(WaitUntil(Function() Run(Function() form.dgvInput.RowCount = pins AndAlso CStr(form.dgvInput.Rows(pins - 1).Cells("InputFunctions").Value) = "Input function 0")), "inputs")
        Assert.True(WaitUntil(Function() Run(Function() form.dgvOutput.RowCount) = ModuleReadOnlyData.DOutPinCnt.Sum()), "outputs")
        Assert.True(WaitUntil(Function() Run(Function() form.dgvInput.Rows(0).Cells(1).Style.ForeColor) = Drawing.Color.Red), "input off")
    End Sub
#End Region

#Region "Wizard"
    ''' <summary>
    ''' Opened as WizardForValueChange's Apply opens it: the first step shows its instruction, each
    ''' step shows its page and highlights its control; a link change closes it.
    ''' </summary>
    <Fact>
    Public Sub WizardWalksTheStepsAndClosesOnALinkChange()
        Connect()
        Page(Of SettingMT)("SettingMT")
        Run(Sub()
                MainWindow.SelectForm("Wizard", False)
                Application.OpenForms.OfType(Of Wizard).First().SetProcessAndNextBtnEnable(True, "1,2,3,4,7,8,9,10")
            End Sub)
        Dim wiz = Shown(Of Wizard)()
        Assert.NotNull(wiz)
        Assert.Contains("Motor Type", Run(Function() wiz.txtMessage.Text))
        For Each shows In {"SettingMP", "SettingMP", "SettingFeedback", "TuneCurrent", "TunePhase", "TuneVelocity"}
            Run(Sub() wiz.btnNext.PerformClick())
            Assert.Equal(shows, Run(Function() MainWindow.currentForm))
        Next
        Run(Sub() wiz.btnPrevious.PerformClick())
        Run(Sub() wiz.btnPrevious.PerformClick())
        Run(Sub() wiz.btnPrevious.PerformClick())
        Assert.Equal("SettingFeedback", Run(Function() MainWindow.currentForm))
        Dim hl = Run(Function() Application.OpenForms.OfType(Of WizardHighlight).First())
        Assert.True(Run(Function() hl.Visible), "highlight")
        Dim cell = Run(Function() Application.OpenForms.OfType(Of SettingFeedback).First().tlpMULDIV.GetControlFromPosition(0, 0).PointToScreen(Drawing.Point.Empty))
        Assert.Equal(cell + New Drawing.Size(-3, -1), Run(Function() hl.Location))
        Run(Sub() ComLib.RS232Agent.Instance.Close(True))
        Assert.True(WaitUntil(Function() Run(Function() Not Application.OpenForms.OfType(Of Wizard).Any())), "closed")
    End Sub
#End Region

End Class
