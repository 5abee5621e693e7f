Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports ComLib

''' <summary>
''' The setting pages SettingMotorData, SettingMT, SettingMP, SettingFeedback and SettingFieldbus,
''' opened from Main's tree and run through their own handlers, against the stand-in drive.
''' </summary>
Public Class SettingPagesTests

#Region "Helpers"
    ''' <summary>Waits until box shows expected, as the page's asynchronous reads fill it.</summary>
    Private Shared Sub Shows(expected As String, box As Control)
        WaitUntil(Function() Run(Function() box.Text) = expected)
        Assert.Equal(expected, Run(Function() box.Text))
    End Sub

    ''' <summary>Waits until the page's reads have filled box, before a user would type in it.</summary>
    Private Shared Sub Filled(box As Control)
        Assert.True(WaitUntil(Function() Run(Function() box.Text) <> ""), "filled")
    End Sub

    ''' <summary>
    ''' An entry's value as SaveToFile writes it: float entries as the hex of the double's bits.
    ''' </summary>
    Private Shared Function Saved(index As ODList, value As Double) As String
        If ODTable.Instance.Index_LUT(index >> 8).DataType(index And &HFF) <> ODTable.DType.Datatype_float Then Return $"<Value>{value}</Value>"
        Return $"<Value>{value}</Value><HexValue>{BitConverter.DoubleToInt64Bits(value):X}</HexValue>"
    End Function

    ''' <summary>
    ''' Browses, with no drive connected, a .cfg holding entries at the feature revisions the
    ''' stand-in drive reports, runs act while the pages show it, then leaves preview.
    ''' </summary>
    Private Shared Sub Browsing(entries As (Index As ODList, Value As Double)(), act As Action)
        Dim form = Page(Of Communication)("Communication")
        If Run(Function() RS232Agent.Instance.IsConnected) Then Run(Sub() form.btnDisconnect.PerformClick())
        Assert.True(WaitUntil(Function() Not Run(Function() RS232Agent.Instance.IsConnected)))
        Run(Sub() form.tceCommunication.SelectedTab = form.tpPreview)
        Dim file = Path.Combine(Dir, "browse.cfg")
        IO.File.WriteAllText(file, "<ODLists><FileVersion><Value>2</Value></FileVersion>" &
            "<FeatureVersion><Value>ControlFunction=5,PowerStage=5,EncoderFeedback=5,Fieldbus=0</Value></FeatureVersion>" &
            String.Concat(entries.Select(Function(e) $"<ODList><Index>{CUInt(e.Index)}</Index>{Saved(e.Index, e.Value)}<Feature>ControlFunction</Feature><Version>0</Version></ODList>")) & "</ODLists>")
        Try
            ChooseFile(Sub() form.btnPreviewLoadFile.PerformClick(), file)
            Assert.True(WaitUntil(Function() Run(Function() MainWindow.IsPreview)), "browse")
            act()
        Finally
            Run(Sub()
                    form.chkPreviewEnable.Checked = False
                    MainWindow.chkPreview.Checked = False
                    form.tceCommunication.SelectedTab = form.tpRS232
                End Sub)
            ModuleOfflineReader.clearOfflineDic()
        End Try
    End Sub

    ''' <summary>Picks item in a combo box and commits it, as a user's choice does.</summary>
    Private Shared Sub Choose(box As ComboBox, item As String)
        Run(Sub()
                box.SelectedIndex = box.FindStringExact(item)
                GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
            End Sub)
    End Sub

    ''' <summary>
    ''' The value the stand-in drive holds at index, read as the pages read it; read again when a
    ''' page's activation cancelled the read (ModuleDataReader.clearRequestAndReceive gives Nothing).
    ''' </summary>
    Private Shared Function Drive(index As ODList) As Object
        Dim value As Object = Nothing
        WaitUntil(Function()
                      value = ModuleDataReader.GetValueAsync(index).Result
                      Return value IsNot Nothing
                  End Function)
        Return value
    End Function

    ''' <summary>Waits until the drive holds expected at index, as the agent's writes arrive.</summary>
    Private Shared Sub Holds(expected As Double, index As ODList)
        WaitUntil(Function() CDbl(Drive(index)) = expected)
        Assert.Equal(expected, CDbl(Drive(index)), 6)
    End Sub

    ''' <summary>Leaves page T for Communication and comes back, so the page reads the drive again.</summary>
    Private Shared Function Revisit(Of T As Form)(name As String) As T
        Page(Of Communication)("Communication")
        Return Page(Of T)(name)
    End Function
#End Region

    ''' <summary>
    ''' New Motor on the motor list opens SettingMotorData_DefineNewMotor; its two pages filled and
    ''' Finish save the motor to UserDefine.xml, and the list shows it.
    ''' </summary>
    <Fact>
    Public Sub NewMotorIsSavedToUserDefineXmlAndShownInTheList()
        Dim file = ModuleFileIO.AppFolder & "UserDefine.xml"
        Dim before As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Try
            Dim list = Page(Of SettingMotorData)("SettingMotorData")
            Run(Sub() list.btnNewMotor.PerformClick())
            Dim define = Run(Function() Application.OpenForms.OfType(Of SettingMotorData_DefineNewMotor).Single())
            Run(Sub()
                    define.txtMotorName.Text = "Test motor"
                    define.cbbMotorType.SelectedIndex = 1
                    define.txtPeakCurrent.Text = "6"
                    define.txtConCurrent.Text = "2"
                    define.txtPolePitch.Text = "4"
                    define.btnNext.PerformClick()
                    define.txtABEncRes.Text = "10000"
                    define.btnNext.PerformClick()
                End Sub)

            Assert.False(Run(Function() define.Visible))
            Dim saved = XDocument.Load(file).Root.Elements("ListElement").Last()
            Assert.Equal("Test motor", saved.Element("Name").Value)
            Dim param = Function(name As String) saved.Elements("Parame").Single(Function(p) p.Element("Name").Value = name)
            Assert.Equal("10000", param("EncoderResolution").Element("Value").Value)
            Assert.Equal("counts per revolution", param("EncoderResolution").Element("unit").Value)
            Assert.Equal("pair", param("PolePitch").Element("unit").Value)
            Dim row = Run(Function() list.dgvMotor.Rows(list.dgvMotor.Rows.Count - 1).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray())
            Assert.Equal({"Test motor", "1", "4", "0"}, row)
        Finally
            If before Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, before)
        End Try
    End Sub

    ''' <summary>
    ''' A browsed .cfg shows on SettingMT and SettingMP in the units their reads apply: the motor
    ''' resistance doubled, the peak current to three decimals, the rated speed from counts per
    ''' second to user units.
    ''' </summary>
    <Fact>
    Public Sub BrowsedConfigurationShowsOnTheMotorAndLimitPages()
        Browsing({(ODList.FmFdbkRes, 1000), (ODList.OD_60F2_00, 0), (CType(&H321100, ODList), 1), (ODList.MCP1_MS_Resistance, 5), (CType(&H321300, ODList), 0.0005), (CType(&H321400, ODList), 2),
                  (ODList.CurrentPeak, 3.5), (ODList.CurrentContinuos, 1), (ODList.CurrentPeakTimeout, 0.5), (ODList.CurrentWindow, 0.1), (ODList.CurrentTimeout, 10),
                  (ODList.MotorMaxRPM, 250000), (ODList.VelQstopDecel, 1000000), (ODList.VelocityReachWindow, 10), (ODList.VelocityReachTimeout, 10),
                  (ODList.VelocityZeroThreshold, 10), (ODList.VelocityThresholdTimeout, 10), (ODList.VelOverVelocity, 300000)},
                 Sub()
                     Dim motor = Page(Of SettingMT)("SettingMT")
                     Shows("10", motor.txtMotorResistance)
                     Dim limits = Page(Of SettingMP)("SettingMP")
                     Shows("3.500", limits.txtMotorPeakCurrent)
                     Run(Sub() limits.tabControl.SelectedTab = limits.tpVelocity)
                     Shows((250000 * ModuleUnit.CntToUnit_V).ToString("F3"), limits.txtMotorRatedSpeed)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Motor resistance typed on SettingMT reaches the drive halved, and the page shows the drive's
    ''' value doubled again when it reads it back.
    ''' </summary>
    <Fact>
    Public Sub MotorResistanceReachesTheDriveHalvedAndShowsAgain()
        Connect()
        Dim motor = Page(Of SettingMT)("SettingMT")
        Filled(motor.txtMotorResistance)
        Type(motor.txtMotorResistance, "12")
        Holds(6, ODList.MCP1_MS_Resistance)
        Run(Sub() motor.txtMotorResistance.Text = "")
        motor = Revisit(Of SettingMT)("SettingMT")
        Shows("12", motor.txtMotorResistance)
    End Sub

    ''' <summary>
    ''' Rotation mode Optimized on SettingMT sets both mode bits of the control word and opens the
    ''' range; Change opens WizardForValueChange's motor page, whose Apply with Normal clears them,
    ''' opens the soft limits and writes the encoder type shown.
    ''' </summary>
    <Fact>
    Public Sub RotationModeAndTheMotorPageOfTheWizardWriteTheControlWord()
        Connect()
        Dim motor = Page(Of SettingMT)("SettingMT")
        Choose(motor.cbbRotMode, "Optimized")
        Holds(&HC0, ODList.ControlWord)
        Holds(Integer.MaxValue, ODList.PositiveSoftLimit)
        Holds(Integer.MinValue, ODList.NegativeSoftLimit)

        Run(Sub() motor.btnChange.PerformClick())
        Dim wizard = CType(Shown("WizardForValueChange"), WizardForValueChange)
        Assert.True(WaitUntil(Function() Run(Function() wizard.txt_MT_CurrentEncoderType.Text) = "Incremental A/B"))
        Run(Sub() wizard.cbb_MT_NewRotaryMode.SelectedIndex = wizard.cbb_MT_NewRotaryMode.FindStringExact("Normal"))
        Run(Sub() wizard.btn_MT_Apply.PerformClick())
        Holds(0, ODList.ControlWord)
        Holds(&H7FFFFFFF, ODList.PositiveSoftLimitLatch)
        Holds(0, ODList.EncoderRegister)
        Assert.False(Run(Function() wizard.Visible))
        Dim guide = Shown("Wizard")
        If guide IsNot Nothing Then Run(Sub() guide.Close())
    End Sub

    ''' <summary>
    ''' The rated speed typed on SettingMP's Velocity tab in user units reaches the drive in counts
    ''' (UnitToCnt_V, truncated) and shows again in user units.
    ''' </summary>
    <Fact>
    Public Sub RatedSpeedReachesTheDriveInCountsAndShowsInUserUnits()
        Connect()
        RS232Agent.Instance.Write(ODList.FmFdbkRes, 1000)
        Holds(1000, ODList.FmFdbkRes)
        ModuleUnit.InitUnit()
        Assert.True(WaitUntil(Function() ModuleUnit.UnitToCnt_V = 1000))
        Dim limits = Page(Of SettingMP)("SettingMP")
        Run(Sub() limits.tabControl.SelectedTab = limits.tpVelocity)
        Filled(limits.txtMotorRatedSpeed)
        Type(limits.txtMotorRatedSpeed, "12.5")
        Holds(12500, ODList.MotorMaxRPM)
        Run(Sub() limits.txtMotorRatedSpeed.Text = "")
        limits = Revisit(Of SettingMP)("SettingMP")
        Run(Sub() limits.tabControl.SelectedTab = limits.tpVelocity)
        Shows("12.500", limits.txtMotorRatedSpeed)
    End Sub

    ''' <summary>
    ''' SettingMP's Power Stage tab writes the high trip voltage, and an OVP level within the
    ''' drive's DC bus limits but refuses one beyond them; it polls the drive while it is open: the
    ''' bus voltage the drive reports shows in the VDC box.
    ''' </summary>
    <Fact>
    Public Sub PowerStageWritesTheTripVoltageAndShowsLiveReadings()
        Connect()
        Dim limits = Page(Of SettingMP)("SettingMP")
        Run(Sub() limits.tabControl.SelectedTab = limits.tpPowerStage)
        Assert.True(WaitUntil(Function() Run(Function() limits.Timer1.Enabled)))
        Filled(limits.txtTripVoltageLow)
        Type(limits.txtTripVoltageHigh, "300")
        Holds(300, ODList.S_VOLT_HIGH)
        Type(limits.txtOVPLim, "50")
        Holds(50, ODList.S_VOLT_MAXLIM)
        Type(limits.txtOVPLim, "100")
        Assert.Equal("50", Run(Function() limits.txtOVPLim.Text))
        Shows("48.000", limits.txtVDC)
    End Sub

    ''' <summary>
    ''' On SettingFeedback's A/B page the pulse width filter and the index inversion reach the
    ''' drive (its value and bit 1 of the configuration register) and show again.
    ''' </summary>
    <Fact>
    Public Sub EncoderSetUpReachesTheDriveAndShowsAgain()
        Connect()
        Dim feedback = Page(Of SettingFeedback)("SettingFeedback")
        Shows("Incremental A/B", feedback.txtEncoderType)
        Filled(feedback.txtIPEFF)
        Type(feedback.txtIPEFF, "12")
        Holds(12, ODList.IPEFF)
        Run(Sub() GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(feedback.chkInvertIndex_AB, {EventArgs.Empty}))
        Holds(2, ODList.U_CONFIG_DIAGNOSE_CFG_REGISTERS)
        Run(Sub() feedback.txtIPEFF.Text = "")
        feedback = Revisit(Of SettingFeedback)("SettingFeedback")
        Shows("12", feedback.txtIPEFF)
        Assert.True(Run(Function() feedback.chkInvertIndex_AB.Checked))
    End Sub

    ''' <summary>
    ''' On the A/B page the encoder status polls the drive: the encoder position follows a
    ''' profile move made by the program's own motor control.
    ''' </summary>
    <Fact>
    Public Sub EncoderStatusFollowsTheDrivesPosition()
        Connect()
        RS232Agent.Instance.Write(ODList.VelPrfl, 100000)
        Holds(100000, ODList.VelPrfl)
        Dim feedback = Revisit(Of SettingFeedback)("SettingFeedback")
        Shows("Incremental A/B", feedback.txtEncoderType)
        Run(Sub() ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.ProfilePosition))
        Assert.True(WaitUntil(AddressOf ModuleMotorControl.motorOperationFlag), "motor on")
        Try
            Dim target = CInt(Drive(ODList.PosFdb)) + 250
            ModuleMotorControl.RunPos(target, False)
            Shows(CStr(target), feedback.txtPositionOrSingle)
        Finally
            Run(Sub() ModuleMotorControl.MotorOff())
            WaitUntil(Function() Not ModuleMotorControl.motorOperationFlag())
            Page(Of Communication)("Communication")
        End Try
    End Sub

    ''' <summary>
    ''' With a sin/cos encoder on the stand-in's linear motor, the interpolation factor typed reaches
    ''' the drive; the calibration records the raw cosine and sine from the heartbeat
    ''' (the stand-in's ADC counts around 2048, the sine lagging by 0.2 rad: an ellipse with equal
    ''' gains and a phase error of 0.2), Calculate writes the fitted compensation to the drive, and
    ''' the compensated points the chart shows lie on a circle of the signals' amplitude. Then, with a
    ''' BiSS-C encoder, the page shows the drive's error flag and Clear Error clears it.
    ''' </summary>
    <Fact>
    Public Sub SinCosCalibrationFitsTheRecordedEllipse()
        Connect()
        RS232Agent.Instance.Write(ODList.EncoderType, 1)
        Holds(1, ODList.EncoderType)
        Try
            Dim feedback = Revisit(Of SettingFeedback)("SettingFeedback")
            Shows(SettingFeedback.EncSinCos, feedback.txtEncoderType)
            Filled(feedback.txtInterpolationFactor)
            Type(feedback.txtInterpolationFactor, "256")
            Holds(256, ODList.InterpolationFactor)
            ' The page loads twice as it opens (its Activated event and Main's ReActivate), and the
            ' later load shows the first sub-tab again, which stops a recording; so the
            ' calibration tab is chosen and started again until the recording holds.
            Assert.True(WaitUntil(Function()
                                      Run(Sub()
                                              If feedback.tbcSinCos.SelectedIndex = 1 Then Return
                                              feedback.tbcSinCos.SelectedIndex = 1
                                              feedback.btnSinCosStartRecord.PerformClick()
                                          End Sub)
                                      Return Run(Function() feedback.btnSinCosCalculate.Enabled AndAlso Val(feedback.txtPointCount.Text) > 99)
                                  End Function, 30), "100 points")
            Run(Sub() feedback.btnSinCosCalculate.PerformClick())
            WaitUntil(Function() CDbl(Drive(ODList.resolverGainCompensation)) <> 0)
            Assert.InRange(CDbl(Drive(ODList.resolverGainCompensation)), 0.95, 1.05)
            Assert.InRange(CDbl(Drive(ODList.resolverPhaseCompensation)), 0.15, 0.25)
            Assert.InRange(CDbl(Drive(ODList.resolverCosineOffsetCompensation)), 2028, 2068)
            Assert.InRange(CDbl(Drive(ODList.resolverSineOffsetCompensation)), 2028, 2068)
            Dim radii = Run(Function() feedback.ChartSinCos.Series(1).Points.Select(Function(p) Math.Sqrt((p.XValue - 2048) ^ 2 + (p.YValues(0) - 2048) ^ 2)).ToArray())
            Assert.NotEmpty(radii)
            Assert.All(radii, Sub(r) Assert.InRange(r, 990, 1010))
            RS232Agent.Instance.Write(ODList.EncoderType, 2)
            RS232Agent.Instance.Write(ODList.BiSSCD_ErrorCode, &H1A)
            Holds(&H1A, ODList.BiSSCD_ErrorCode)
            feedback = Revisit(Of SettingFeedback)("SettingFeedback")
            Shows("0x1A", feedback.txtBissErrorCode)
            Run(Sub() feedback.btnBissCClearError.PerformClick())
            Shows("0x0", feedback.txtBissErrorCode)
            Holds(0, ODList.BiSSCD_ErrorCode)
        Finally
            RS232Agent.Instance.Write(ODList.EncoderType, 0)
            Holds(0, ODList.EncoderType)
            Page(Of Communication)("Communication")
        End Try
    End Sub

    ''' <summary>
    ''' SettingFieldbus's CANopen page: the persistent node ID and baud code reach the drive (the
    ''' baud as its position in the list), Save Node ID writes the store command, and Refresh shows
    ''' the drive's values.
    ''' </summary>
    <Fact>
    Public Sub CanOpenNodeIdAndBaudReachTheDriveAndShowOnRefresh()
        Connect()
        Dim fieldbus = Page(Of SettingFieldbus)("SettingFieldbus")
        Filled(fieldbus.txtPersistentNodeID)
        Type(fieldbus.txtPersistentNodeID, "5")
        Holds(5, ODList.fieldbus_PersistentNodeID)
        Choose(fieldbus.cbbPersistentBaudCode, "50000")
        Holds(6, ODList.fieldbus_PersistentBaudCode)
        Run(Sub() fieldbus.btnSaveNodeID.PerformClick())
        Holds(&H65766173, ODList.fieldbus_CurrentASCIINodeID)
        Run(Sub()
                fieldbus.txtPersistentNodeID.Text = ""
                fieldbus.cbbPersistentBaudCode.SelectedIndex = -1
                fieldbus.btnRefresh.PerformClick()
            End Sub)
        Shows("5", fieldbus.txtPersistentNodeID)
        Shows("50000", fieldbus.cbbPersistentBaudCode)
    End Sub

    ''' <summary>
    ''' A node ID outside 1 to 127 is refused by the page's validator: the box turns red, Enter puts
    ''' the old text back and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub NodeIdOutsideItsLimitsIsRefused()
        Connect()
        Dim fieldbus = Page(Of SettingFieldbus)("SettingFieldbus")
        Filled(fieldbus.txtPersistentNodeID)
        Type(fieldbus.txtPersistentNodeID, "9")
        Holds(9, ODList.fieldbus_PersistentNodeID)
        Run(Sub() fieldbus.txtPersistentNodeID.Focus())
        Dim press = Sub(key As Char) GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fieldbus.txtPersistentNodeID, {New KeyPressEventArgs(key)})
        Run(Sub()
                press("1"c)
                fieldbus.txtPersistentNodeID.Text = "128"
            End Sub)
        Assert.Equal(Drawing.Color.Red, Run(Function() fieldbus.txtPersistentNodeID.BackColor))
        Run(Sub() press(ChrW(Keys.Enter)))
        Assert.Equal("9", Run(Function() fieldbus.txtPersistentNodeID.Text))
        Threading.Thread.Sleep(500)
        Assert.Equal(9, CInt(Drive(ODList.fieldbus_PersistentNodeID)))
    End Sub

    ''' <summary>
    ''' SettingFieldbus's EtherCAT mapping (the drive's Fieldbus revision 0): an Rx buffer's Apply
    ''' writes each entry as index, sub-index and bit length, then the count of entries up to the
    ''' last one set.
    ''' </summary>
    <Fact>
    Public Sub EtherCatMappingReachesTheDriveOnApply()
        Connect()
        Dim fieldbus = Page(Of SettingFieldbus)("SettingFieldbus")
        Run(Sub() fieldbus.tcFieldbus.SelectedIndex = 1)
        Filled(fieldbus.txtRx_Buf0_Sub0_0)
        Run(Sub()
                fieldbus.txtRx_Buf0_Sub0_0.Text = "0x6040"
                fieldbus.txtRx_Buf0_Sub0_1.Text = "0x0"
                fieldbus.cbbRx_Buf0_Sub0_2.SelectedIndex = 2
                fieldbus.btnApply1600.PerformClick()
            End Sub)
        Holds(&H60400010, ODList.PDO_Mapping_Rec0_Buf1)
        Holds(1, ODList.PDO_Mapping_Rec0_Legnth)
        Run(Sub() fieldbus.tcFieldbus.SelectedIndex = 0)
    End Sub

    ''' <summary>
    ''' Change Type on SettingFeedback opens WizardForValueChange's feedback page with the drive's
    ''' values; a new resolution, Next, Rescale and Apply write the resolution (times 1000 on this
    ''' revision), the pole pitch converted to it and the encoder type, and the limits back in counts;
    ''' then BiSS-C, with the drive's counts a metre as its resolution, is applied and the wizard closes.
    ''' </summary>
    <Fact>
    Public Sub ChangeOfResolutionThroughTheWizardIsAppliedToTheDrive()
        Connect()
        RS232Agent.Instance.Write(ODList.P03_01_Linear_Encoder_Resolution, 1000)
        RS232Agent.Instance.Write(ODList.P03_02_Module_Quick_Shift, 32000)
        RS232Agent.Instance.Write(ODList.P13_60_Over_velocity_Threshold, 300000)
        Holds(300000, ODList.P13_60_Over_velocity_Threshold)
        ' The units are read again while no page opens: an opening page cancels pending reads
        ' (ModuleDataReader.clearRequestAndReceive), which left them at 0.
        Page(Of Communication)("Communication")
        ModuleUnit.InitUnit()
        WaitUntil(Function() Quiet() AndAlso Quiet())
        Dim feedback = Page(Of SettingFeedback)("SettingFeedback")
        Shows("1", feedback.txtMotorEncoderResolution)
        ' The page's activation ends by loading the wizard's page as well, and the wizard sets its
        ' panels up 100 ms after each load (a Next before that is undone): both are let finish.
        WaitUntil(Function() Quiet() AndAlso Quiet())

        Run(Sub() feedback.btnChangeType.PerformClick())
        Dim wizard = CType(Shown("WizardForValueChange"), WizardForValueChange)
        Shows("300", wizard.txt_FB_CurrentOverVelocityProtect)
        Shows("1", wizard.txt_FB_NewResolution)
        WaitUntil(Function() Quiet() AndAlso Quiet())
        Run(Sub() wizard.btn_FB_Next.PerformClick())
        Run(Sub() wizard.txt_FB_NewResolution.Text = "2")
        Run(Sub() wizard.btn_FB_Rescale.PerformClick())
        Run(Sub() wizard.btn_FB_Apply.PerformClick())
        Holds(2000, ODList.P03_01_Linear_Encoder_Resolution)
        Holds(16000, ODList.P03_02_Module_Quick_Shift)
        Holds(300000, ODList.P13_60_Over_velocity_Threshold)
        Holds(0, ODList.EncoderRegister)
        Assert.False(Run(Function() wizard.Visible))
        Dim guide = Shown("Wizard")
        If guide IsNot Nothing Then Run(Sub() guide.Close())

        ' BiSS-C on this linear motor takes the drive's counts a metre as the new resolution; with
        ' none it took 0, wrote an infinite pole pitch, and the next Apply threw and stayed open.
        WaitUntil(Function() Quiet() AndAlso Quiet())
        Run(Sub() feedback.btnChangeType.PerformClick())
        Shown("WizardForValueChange")
        WaitUntil(Function() Quiet() AndAlso Quiet())
        Choose(wizard.cbb_FB_EncoderType, "BiSS-C")
        Shows("1000000", wizard.txt_FB_NewResolution)
        Run(Sub() wizard.btn_FB_Next.PerformClick())
        Run(Sub() wizard.btn_FB_Apply.PerformClick())
        Holds(2, ODList.EncoderRegister)
        Holds(0.032, ODList.P03_02_Module_Quick_Shift)
        Assert.True(WaitUntil(Function() Not Run(Function() wizard.Visible)), "closed")
        guide = Shown("Wizard")
        If guide IsNot Nothing Then Run(Sub() guide.Close())
    End Sub

    ''' <summary>
    ''' Download EDS saves, to the file chosen, the drive's EDS text as its segments arrive.
    ''' </summary>
    <Fact>
    Public Sub DownloadEdsSavesTheDrivesEdsText()
        Connect()
        Dim fieldbus = Page(Of SettingFieldbus)("SettingFieldbus")
        Dim file = Path.Combine(Dir, "drive.eds")
        ChooseFile(Sub() fieldbus.btnDownloadEDS.PerformClick(), file)
        Assert.True(WaitUntil(Function() IO.File.Exists(file)), "saved")
        Assert.True(WaitUntil(Function() Not Run(Function() Application.OpenForms.OfType(Of MyWaiting).Any(Function(f) f.Visible))), "waiting closed")
        ' The stand-in's EDS text (DriveTasks.Seed), longer than one 64-byte segment.
        Assert.Equal("[FileInfo]" & vbCrLf & "FileName=stand-in.eds" & vbCrLf & "Description=Stand-in drive" & vbCrLf & "[DeviceInfo]" & vbCrLf & "ProductName=Stand-in drive" & vbCrLf, IO.File.ReadAllText(file))
    End Sub

End Class
