Partial Class SettingMP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingMP))
        Me.tabControl = New CSharpWin.TabControlEx()
        Me.tpCurrent = New System.Windows.Forms.TabPage()
        Me.pnlCurrent = New System.Windows.Forms.Panel()
        Me.tlpCurrent = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMotorPeakCurrent = New System.Windows.Forms.Label()
        Me.lblMotorPeakCurrentUnit = New System.Windows.Forms.Label()
        Me.txtMotorPeakCurrent = New System.Windows.Forms.TextBox()
        Me.lblMotorContinuousCurrentUnit = New System.Windows.Forms.Label()
        Me.lblCurrentReachWindow = New System.Windows.Forms.Label()
        Me.lblMotorPeakCurrentTimeUnit = New System.Windows.Forms.Label()
        Me.lblMotorPeakCurrentTime = New System.Windows.Forms.Label()
        Me.lblCurrentReachWindowUnit = New System.Windows.Forms.Label()
        Me.lblCurrentReachTimeout = New System.Windows.Forms.Label()
        Me.lblCurrentReachTimeoutUnit = New System.Windows.Forms.Label()
        Me.lblMotorContinuousCurrent = New System.Windows.Forms.Label()
        Me.txtCurrentReachTimeout = New System.Windows.Forms.TextBox()
        Me.txtMotorPeakCurrentTime = New System.Windows.Forms.TextBox()
        Me.txtCurrentReachWindow = New System.Windows.Forms.TextBox()
        Me.txtMotorContinuousCurrent = New System.Windows.Forms.TextBox()
        Me.lblCurrentLimtSectionValue = New System.Windows.Forms.Label()
        Me.txtCurrentLimtSectionValue = New System.Windows.Forms.TextBox()
        Me.lblCurrentLimtSectionValueUnit = New System.Windows.Forms.Label()
        Me.tpVelocity = New System.Windows.Forms.TabPage()
        Me.pnlVelocity = New System.Windows.Forms.Panel()
        Me.tlpVelocity = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOverVelocityProtectUnit = New System.Windows.Forms.Label()
        Me.txtOverVelocityProtect = New System.Windows.Forms.TextBox()
        Me.lblOverVelocityProtect = New System.Windows.Forms.Label()
        Me.txtQuickStopDeceleration = New System.Windows.Forms.TextBox()
        Me.txtMotorRatedSpeed = New System.Windows.Forms.TextBox()
        Me.txtVelocityThresholdTimeout = New System.Windows.Forms.TextBox()
        Me.txtVelocityZeroThreshold = New System.Windows.Forms.TextBox()
        Me.txtVelocityReachTimeout = New System.Windows.Forms.TextBox()
        Me.txtVelocityReachWindow = New System.Windows.Forms.TextBox()
        Me.lblVelocityReachWindow = New System.Windows.Forms.Label()
        Me.lblQuickStopDeceleration = New System.Windows.Forms.Label()
        Me.lblQuickStopDecelerationUnit = New System.Windows.Forms.Label()
        Me.lblMotorRatedSpeed = New System.Windows.Forms.Label()
        Me.lblMotorRatedSpeedUnit = New System.Windows.Forms.Label()
        Me.lblVelocityReachTimeout = New System.Windows.Forms.Label()
        Me.lblVelocityZeroThreshold = New System.Windows.Forms.Label()
        Me.lblVelocityThresholdTimeout = New System.Windows.Forms.Label()
        Me.lblVelocityReachWindowUnit = New System.Windows.Forms.Label()
        Me.lblVelocityZeroThresholdUnit = New System.Windows.Forms.Label()
        Me.lblVelocityReachTimeoutUnit = New System.Windows.Forms.Label()
        Me.lblVelocityThresholdTimeoutUnit = New System.Windows.Forms.Label()
        Me.lblVelocityEmpty = New System.Windows.Forms.Label()
        Me.tpPosition = New System.Windows.Forms.TabPage()
        Me.tlpPosition = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUnderPosFaultLimitUnit = New System.Windows.Forms.Label()
        Me.txtUnderPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.lblUnderPosFaultLimit = New System.Windows.Forms.Label()
        Me.lblOverPosFaultLimitUnit = New System.Windows.Forms.Label()
        Me.txtOverPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.lblOverPosFaultLimit = New System.Windows.Forms.Label()
        Me.lblCommandForwardLimitUnit = New System.Windows.Forms.Label()
        Me.lblCommandForwardLimit = New System.Windows.Forms.Label()
        Me.lblCommandBackwardLimitUnit = New System.Windows.Forms.Label()
        Me.lblCommandBackwardLimit = New System.Windows.Forms.Label()
        Me.txtCommandForwardLimit = New System.Windows.Forms.TextBox()
        Me.txtCommandBackwardLimit = New System.Windows.Forms.TextBox()
        Me.lblFollowingErrorWindow = New System.Windows.Forms.Label()
        Me.txtFollowingErrorWindow = New System.Windows.Forms.TextBox()
        Me.lblFollowingErrorWindowUnit = New System.Windows.Forms.Label()
        Me.lblFollowingErrorWindowTimeout = New System.Windows.Forms.Label()
        Me.txtFollowingErrorWindowTimeout = New System.Windows.Forms.TextBox()
        Me.lblFollowingErrorWindowTimeoutUnit = New System.Windows.Forms.Label()
        Me.lblPositionWindowTimeoutUnit = New System.Windows.Forms.Label()
        Me.txtPositionWindowTimeout = New System.Windows.Forms.TextBox()
        Me.lblPositionWindowTimeout = New System.Windows.Forms.Label()
        Me.lblPositionWindowUnit = New System.Windows.Forms.Label()
        Me.txtPositionWindow = New System.Windows.Forms.TextBox()
        Me.lblPositionWindow = New System.Windows.Forms.Label()
        Me.pnlPosition = New System.Windows.Forms.Panel()
        Me.tpModulo = New System.Windows.Forms.TabPage()
        Me.tlpRange = New System.Windows.Forms.TableLayoutPanel()
        Me.txtRangeMin = New System.Windows.Forms.TextBox()
        Me.lblRangeMaxUnit = New System.Windows.Forms.Label()
        Me.lblRangeMax = New System.Windows.Forms.Label()
        Me.lblRangeMin = New System.Windows.Forms.Label()
        Me.lblRangeMinUnit = New System.Windows.Forms.Label()
        Me.txtRangeMax = New System.Windows.Forms.TextBox()
        Me.tpMotorStuck = New System.Windows.Forms.TabPage()
        Me.gbMotorStuckThreshold = New System.Windows.Forms.GroupBox()
        Me.tlpMotorStuck = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.lblVelocity = New System.Windows.Forms.Label()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.lblCurrentUnit = New System.Windows.Forms.Label()
        Me.lblVelocityUnit = New System.Windows.Forms.Label()
        Me.lblPeriodUnit = New System.Windows.Forms.Label()
        Me.txtCurrent = New System.Windows.Forms.TextBox()
        Me.txtPeriod = New System.Windows.Forms.TextBox()
        Me.txtVelocity = New System.Windows.Forms.TextBox()
        Me.tpPowerStage = New System.Windows.Forms.TabPage()
        Me.tlpDriverTemperature = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDriverTemperature = New System.Windows.Forms.Label()
        Me.lblDriverTemperatureUnit = New System.Windows.Forms.Label()
        Me.txtDriverTemperature = New System.Windows.Forms.TextBox()
        Me.gbExtrn5V = New System.Windows.Forms.GroupBox()
        Me.tlp5VReadyTime = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl5VReadTime = New System.Windows.Forms.Label()
        Me.lblTimeoutUnit = New System.Windows.Forms.Label()
        Me.txtReadyTime = New System.Windows.Forms.TextBox()
        Me.gbTemperProt = New System.Windows.Forms.GroupBox()
        Me.tlpOTP = New System.Windows.Forms.TableLayoutPanel()
        Me.txtOTPClearLvl = New System.Windows.Forms.TextBox()
        Me.txtOTPTripLvl = New System.Windows.Forms.TextBox()
        Me.lblOTPInVolt = New System.Windows.Forms.Label()
        Me.lblOTPMode = New System.Windows.Forms.Label()
        Me.lblOTPTrip = New System.Windows.Forms.Label()
        Me.lblOTPClear = New System.Windows.Forms.Label()
        Me.txtTempAnaInput = New System.Windows.Forms.TextBox()
        Me.cbOTPMode = New System.Windows.Forms.ComboBox()
        Me.gbFreq = New System.Windows.Forms.GroupBox()
        Me.tlpFreqlevel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFreq = New System.Windows.Forms.Label()
        Me.lblOVFreqL = New System.Windows.Forms.Label()
        Me.lblUFreqL = New System.Windows.Forms.Label()
        Me.txtACFreq = New System.Windows.Forms.TextBox()
        Me.txtOverFreqLel = New System.Windows.Forms.TextBox()
        Me.txtUnderFreqLel = New System.Windows.Forms.TextBox()
        Me.gbVoltage = New System.Windows.Forms.GroupBox()
        Me.tlpVoltage = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTripVoltageLow = New System.Windows.Forms.TextBox()
        Me.lblTripVoltageHigh = New System.Windows.Forms.Label()
        Me.lblTripVoltageLow = New System.Windows.Forms.Label()
        Me.txtTripVoltageHigh = New System.Windows.Forms.TextBox()
        Me.gbDCBus = New System.Windows.Forms.GroupBox()
        Me.tlpAdvancedOption = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUVPLim = New System.Windows.Forms.Label()
        Me.lblOVPLim = New System.Windows.Forms.Label()
        Me.txtUVPLim = New System.Windows.Forms.TextBox()
        Me.lblVDCF = New System.Windows.Forms.Label()
        Me.txtOVPLim = New System.Windows.Forms.TextBox()
        Me.txtVDC = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabControl.SuspendLayout()
        Me.tpCurrent.SuspendLayout()
        Me.tlpCurrent.SuspendLayout()
        Me.tpVelocity.SuspendLayout()
        Me.tlpVelocity.SuspendLayout()
        Me.tpPosition.SuspendLayout()
        Me.tlpPosition.SuspendLayout()
        Me.tpModulo.SuspendLayout()
        Me.tlpRange.SuspendLayout()
        Me.tpMotorStuck.SuspendLayout()
        Me.gbMotorStuckThreshold.SuspendLayout()
        Me.tlpMotorStuck.SuspendLayout()
        Me.tpPowerStage.SuspendLayout()
        Me.tlpDriverTemperature.SuspendLayout()
        Me.gbExtrn5V.SuspendLayout()
        Me.tlp5VReadyTime.SuspendLayout()
        Me.gbTemperProt.SuspendLayout()
        Me.tlpOTP.SuspendLayout()
        Me.gbFreq.SuspendLayout()
        Me.tlpFreqlevel.SuspendLayout()
        Me.gbVoltage.SuspendLayout()
        Me.tlpVoltage.SuspendLayout()
        Me.gbDCBus.SuspendLayout()
        Me.tlpAdvancedOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        resources.ApplyResources(Me.tabControl, "tabControl")
        Me.tabControl.ArrowColor = System.Drawing.Color.DimGray
        Me.tabControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tabControl.BaseColor = System.Drawing.Color.LightGray
        Me.tabControl.BorderColor = System.Drawing.Color.White
        Me.tabControl.Controls.Add(Me.tpCurrent)
        Me.tabControl.Controls.Add(Me.tpVelocity)
        Me.tabControl.Controls.Add(Me.tpPosition)
        Me.tabControl.Controls.Add(Me.tpModulo)
        Me.tabControl.Controls.Add(Me.tpMotorStuck)
        Me.tabControl.Controls.Add(Me.tpPowerStage)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        '
        'tpCurrent
        '
        Me.tpCurrent.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpCurrent.Controls.Add(Me.pnlCurrent)
        Me.tpCurrent.Controls.Add(Me.tlpCurrent)
        resources.ApplyResources(Me.tpCurrent, "tpCurrent")
        Me.tpCurrent.Name = "tpCurrent"
        '
        'pnlCurrent
        '
        resources.ApplyResources(Me.pnlCurrent, "pnlCurrent")
        Me.pnlCurrent.Name = "pnlCurrent"
        '
        'tlpCurrent
        '
        resources.ApplyResources(Me.tlpCurrent, "tlpCurrent")
        Me.tlpCurrent.Controls.Add(Me.lblMotorPeakCurrent, 0, 0)
        Me.tlpCurrent.Controls.Add(Me.lblMotorPeakCurrentUnit, 2, 0)
        Me.tlpCurrent.Controls.Add(Me.txtMotorPeakCurrent, 1, 0)
        Me.tlpCurrent.Controls.Add(Me.lblMotorContinuousCurrentUnit, 2, 1)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentReachWindow, 0, 2)
        Me.tlpCurrent.Controls.Add(Me.lblMotorPeakCurrentTimeUnit, 5, 0)
        Me.tlpCurrent.Controls.Add(Me.lblMotorPeakCurrentTime, 3, 0)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentReachWindowUnit, 2, 2)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentReachTimeout, 3, 2)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentReachTimeoutUnit, 5, 2)
        Me.tlpCurrent.Controls.Add(Me.lblMotorContinuousCurrent, 0, 1)
        Me.tlpCurrent.Controls.Add(Me.txtCurrentReachTimeout, 4, 2)
        Me.tlpCurrent.Controls.Add(Me.txtMotorPeakCurrentTime, 4, 0)
        Me.tlpCurrent.Controls.Add(Me.txtCurrentReachWindow, 1, 2)
        Me.tlpCurrent.Controls.Add(Me.txtMotorContinuousCurrent, 1, 1)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentLimtSectionValue, 3, 1)
        Me.tlpCurrent.Controls.Add(Me.txtCurrentLimtSectionValue, 4, 1)
        Me.tlpCurrent.Controls.Add(Me.lblCurrentLimtSectionValueUnit, 5, 1)
        Me.tlpCurrent.ForeColor = System.Drawing.Color.White
        Me.tlpCurrent.Name = "tlpCurrent"
        '
        'lblMotorPeakCurrent
        '
        resources.ApplyResources(Me.lblMotorPeakCurrent, "lblMotorPeakCurrent")
        Me.lblMotorPeakCurrent.Name = "lblMotorPeakCurrent"
        '
        'lblMotorPeakCurrentUnit
        '
        resources.ApplyResources(Me.lblMotorPeakCurrentUnit, "lblMotorPeakCurrentUnit")
        Me.lblMotorPeakCurrentUnit.Name = "lblMotorPeakCurrentUnit"
        '
        'txtMotorPeakCurrent
        '
        resources.ApplyResources(Me.txtMotorPeakCurrent, "txtMotorPeakCurrent")
        Me.txtMotorPeakCurrent.Name = "txtMotorPeakCurrent"
        Me.txtMotorPeakCurrent.Tag = "0"
        '
        'lblMotorContinuousCurrentUnit
        '
        resources.ApplyResources(Me.lblMotorContinuousCurrentUnit, "lblMotorContinuousCurrentUnit")
        Me.lblMotorContinuousCurrentUnit.Name = "lblMotorContinuousCurrentUnit"
        '
        'lblCurrentReachWindow
        '
        resources.ApplyResources(Me.lblCurrentReachWindow, "lblCurrentReachWindow")
        Me.lblCurrentReachWindow.Name = "lblCurrentReachWindow"
        '
        'lblMotorPeakCurrentTimeUnit
        '
        resources.ApplyResources(Me.lblMotorPeakCurrentTimeUnit, "lblMotorPeakCurrentTimeUnit")
        Me.lblMotorPeakCurrentTimeUnit.Name = "lblMotorPeakCurrentTimeUnit"
        '
        'lblMotorPeakCurrentTime
        '
        resources.ApplyResources(Me.lblMotorPeakCurrentTime, "lblMotorPeakCurrentTime")
        Me.lblMotorPeakCurrentTime.Name = "lblMotorPeakCurrentTime"
        '
        'lblCurrentReachWindowUnit
        '
        resources.ApplyResources(Me.lblCurrentReachWindowUnit, "lblCurrentReachWindowUnit")
        Me.lblCurrentReachWindowUnit.Name = "lblCurrentReachWindowUnit"
        '
        'lblCurrentReachTimeout
        '
        resources.ApplyResources(Me.lblCurrentReachTimeout, "lblCurrentReachTimeout")
        Me.lblCurrentReachTimeout.Name = "lblCurrentReachTimeout"
        '
        'lblCurrentReachTimeoutUnit
        '
        resources.ApplyResources(Me.lblCurrentReachTimeoutUnit, "lblCurrentReachTimeoutUnit")
        Me.lblCurrentReachTimeoutUnit.Name = "lblCurrentReachTimeoutUnit"
        '
        'lblMotorContinuousCurrent
        '
        resources.ApplyResources(Me.lblMotorContinuousCurrent, "lblMotorContinuousCurrent")
        Me.lblMotorContinuousCurrent.Name = "lblMotorContinuousCurrent"
        '
        'txtCurrentReachTimeout
        '
        resources.ApplyResources(Me.txtCurrentReachTimeout, "txtCurrentReachTimeout")
        Me.txtCurrentReachTimeout.Name = "txtCurrentReachTimeout"
        Me.txtCurrentReachTimeout.Tag = "5"
        '
        'txtMotorPeakCurrentTime
        '
        resources.ApplyResources(Me.txtMotorPeakCurrentTime, "txtMotorPeakCurrentTime")
        Me.txtMotorPeakCurrentTime.Name = "txtMotorPeakCurrentTime"
        Me.txtMotorPeakCurrentTime.Tag = "1"
        '
        'txtCurrentReachWindow
        '
        resources.ApplyResources(Me.txtCurrentReachWindow, "txtCurrentReachWindow")
        Me.txtCurrentReachWindow.Name = "txtCurrentReachWindow"
        Me.txtCurrentReachWindow.Tag = "4"
        '
        'txtMotorContinuousCurrent
        '
        resources.ApplyResources(Me.txtMotorContinuousCurrent, "txtMotorContinuousCurrent")
        Me.txtMotorContinuousCurrent.Name = "txtMotorContinuousCurrent"
        Me.txtMotorContinuousCurrent.Tag = "2"
        '
        'lblCurrentLimtSectionValue
        '
        resources.ApplyResources(Me.lblCurrentLimtSectionValue, "lblCurrentLimtSectionValue")
        Me.lblCurrentLimtSectionValue.Name = "lblCurrentLimtSectionValue"
        '
        'txtCurrentLimtSectionValue
        '
        resources.ApplyResources(Me.txtCurrentLimtSectionValue, "txtCurrentLimtSectionValue")
        Me.txtCurrentLimtSectionValue.Name = "txtCurrentLimtSectionValue"
        Me.txtCurrentLimtSectionValue.Tag = "3"
        '
        'lblCurrentLimtSectionValueUnit
        '
        resources.ApplyResources(Me.lblCurrentLimtSectionValueUnit, "lblCurrentLimtSectionValueUnit")
        Me.lblCurrentLimtSectionValueUnit.Name = "lblCurrentLimtSectionValueUnit"
        '
        'tpVelocity
        '
        Me.tpVelocity.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpVelocity.Controls.Add(Me.pnlVelocity)
        Me.tpVelocity.Controls.Add(Me.tlpVelocity)
        resources.ApplyResources(Me.tpVelocity, "tpVelocity")
        Me.tpVelocity.Name = "tpVelocity"
        '
        'pnlVelocity
        '
        resources.ApplyResources(Me.pnlVelocity, "pnlVelocity")
        Me.pnlVelocity.Name = "pnlVelocity"
        '
        'tlpVelocity
        '
        resources.ApplyResources(Me.tlpVelocity, "tlpVelocity")
        Me.tlpVelocity.Controls.Add(Me.lblOverVelocityProtectUnit, 2, 3)
        Me.tlpVelocity.Controls.Add(Me.txtOverVelocityProtect, 1, 3)
        Me.tlpVelocity.Controls.Add(Me.lblOverVelocityProtect, 0, 3)
        Me.tlpVelocity.Controls.Add(Me.txtQuickStopDeceleration, 4, 2)
        Me.tlpVelocity.Controls.Add(Me.txtMotorRatedSpeed, 1, 2)
        Me.tlpVelocity.Controls.Add(Me.txtVelocityThresholdTimeout, 4, 1)
        Me.tlpVelocity.Controls.Add(Me.txtVelocityZeroThreshold, 1, 1)
        Me.tlpVelocity.Controls.Add(Me.txtVelocityReachTimeout, 4, 0)
        Me.tlpVelocity.Controls.Add(Me.txtVelocityReachWindow, 1, 0)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityReachWindow, 0, 0)
        Me.tlpVelocity.Controls.Add(Me.lblQuickStopDeceleration, 3, 2)
        Me.tlpVelocity.Controls.Add(Me.lblQuickStopDecelerationUnit, 5, 2)
        Me.tlpVelocity.Controls.Add(Me.lblMotorRatedSpeed, 0, 2)
        Me.tlpVelocity.Controls.Add(Me.lblMotorRatedSpeedUnit, 2, 2)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityReachTimeout, 3, 0)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityZeroThreshold, 0, 1)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityThresholdTimeout, 3, 1)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityReachWindowUnit, 2, 0)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityZeroThresholdUnit, 2, 1)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityReachTimeoutUnit, 5, 0)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityThresholdTimeoutUnit, 5, 1)
        Me.tlpVelocity.Controls.Add(Me.lblVelocityEmpty, 3, 3)
        Me.tlpVelocity.ForeColor = System.Drawing.Color.White
        Me.tlpVelocity.Name = "tlpVelocity"
        '
        'lblOverVelocityProtectUnit
        '
        resources.ApplyResources(Me.lblOverVelocityProtectUnit, "lblOverVelocityProtectUnit")
        Me.lblOverVelocityProtectUnit.Name = "lblOverVelocityProtectUnit"
        '
        'txtOverVelocityProtect
        '
        resources.ApplyResources(Me.txtOverVelocityProtect, "txtOverVelocityProtect")
        Me.txtOverVelocityProtect.Name = "txtOverVelocityProtect"
        Me.txtOverVelocityProtect.Tag = "6"
        '
        'lblOverVelocityProtect
        '
        resources.ApplyResources(Me.lblOverVelocityProtect, "lblOverVelocityProtect")
        Me.lblOverVelocityProtect.Name = "lblOverVelocityProtect"
        '
        'txtQuickStopDeceleration
        '
        resources.ApplyResources(Me.txtQuickStopDeceleration, "txtQuickStopDeceleration")
        Me.txtQuickStopDeceleration.Name = "txtQuickStopDeceleration"
        Me.txtQuickStopDeceleration.Tag = "5"
        '
        'txtMotorRatedSpeed
        '
        resources.ApplyResources(Me.txtMotorRatedSpeed, "txtMotorRatedSpeed")
        Me.txtMotorRatedSpeed.Name = "txtMotorRatedSpeed"
        Me.txtMotorRatedSpeed.Tag = "4"
        '
        'txtVelocityThresholdTimeout
        '
        resources.ApplyResources(Me.txtVelocityThresholdTimeout, "txtVelocityThresholdTimeout")
        Me.txtVelocityThresholdTimeout.Name = "txtVelocityThresholdTimeout"
        Me.txtVelocityThresholdTimeout.Tag = "3"
        '
        'txtVelocityZeroThreshold
        '
        resources.ApplyResources(Me.txtVelocityZeroThreshold, "txtVelocityZeroThreshold")
        Me.txtVelocityZeroThreshold.Name = "txtVelocityZeroThreshold"
        Me.txtVelocityZeroThreshold.Tag = "2"
        '
        'txtVelocityReachTimeout
        '
        resources.ApplyResources(Me.txtVelocityReachTimeout, "txtVelocityReachTimeout")
        Me.txtVelocityReachTimeout.Name = "txtVelocityReachTimeout"
        Me.txtVelocityReachTimeout.Tag = "1"
        '
        'txtVelocityReachWindow
        '
        resources.ApplyResources(Me.txtVelocityReachWindow, "txtVelocityReachWindow")
        Me.txtVelocityReachWindow.Name = "txtVelocityReachWindow"
        Me.txtVelocityReachWindow.Tag = "0"
        '
        'lblVelocityReachWindow
        '
        resources.ApplyResources(Me.lblVelocityReachWindow, "lblVelocityReachWindow")
        Me.lblVelocityReachWindow.Name = "lblVelocityReachWindow"
        '
        'lblQuickStopDeceleration
        '
        resources.ApplyResources(Me.lblQuickStopDeceleration, "lblQuickStopDeceleration")
        Me.lblQuickStopDeceleration.Name = "lblQuickStopDeceleration"
        '
        'lblQuickStopDecelerationUnit
        '
        resources.ApplyResources(Me.lblQuickStopDecelerationUnit, "lblQuickStopDecelerationUnit")
        Me.lblQuickStopDecelerationUnit.Name = "lblQuickStopDecelerationUnit"
        '
        'lblMotorRatedSpeed
        '
        resources.ApplyResources(Me.lblMotorRatedSpeed, "lblMotorRatedSpeed")
        Me.lblMotorRatedSpeed.Name = "lblMotorRatedSpeed"
        '
        'lblMotorRatedSpeedUnit
        '
        resources.ApplyResources(Me.lblMotorRatedSpeedUnit, "lblMotorRatedSpeedUnit")
        Me.lblMotorRatedSpeedUnit.Name = "lblMotorRatedSpeedUnit"
        '
        'lblVelocityReachTimeout
        '
        resources.ApplyResources(Me.lblVelocityReachTimeout, "lblVelocityReachTimeout")
        Me.lblVelocityReachTimeout.Name = "lblVelocityReachTimeout"
        '
        'lblVelocityZeroThreshold
        '
        resources.ApplyResources(Me.lblVelocityZeroThreshold, "lblVelocityZeroThreshold")
        Me.lblVelocityZeroThreshold.Name = "lblVelocityZeroThreshold"
        '
        'lblVelocityThresholdTimeout
        '
        resources.ApplyResources(Me.lblVelocityThresholdTimeout, "lblVelocityThresholdTimeout")
        Me.lblVelocityThresholdTimeout.Name = "lblVelocityThresholdTimeout"
        '
        'lblVelocityReachWindowUnit
        '
        resources.ApplyResources(Me.lblVelocityReachWindowUnit, "lblVelocityReachWindowUnit")
        Me.lblVelocityReachWindowUnit.Name = "lblVelocityReachWindowUnit"
        '
        'lblVelocityZeroThresholdUnit
        '
        resources.ApplyResources(Me.lblVelocityZeroThresholdUnit, "lblVelocityZeroThresholdUnit")
        Me.lblVelocityZeroThresholdUnit.Name = "lblVelocityZeroThresholdUnit"
        '
        'lblVelocityReachTimeoutUnit
        '
        resources.ApplyResources(Me.lblVelocityReachTimeoutUnit, "lblVelocityReachTimeoutUnit")
        Me.lblVelocityReachTimeoutUnit.Name = "lblVelocityReachTimeoutUnit"
        '
        'lblVelocityThresholdTimeoutUnit
        '
        resources.ApplyResources(Me.lblVelocityThresholdTimeoutUnit, "lblVelocityThresholdTimeoutUnit")
        Me.lblVelocityThresholdTimeoutUnit.Name = "lblVelocityThresholdTimeoutUnit"
        '
        'lblVelocityEmpty
        '
        resources.ApplyResources(Me.lblVelocityEmpty, "lblVelocityEmpty")
        Me.tlpVelocity.SetColumnSpan(Me.lblVelocityEmpty, 3)
        Me.lblVelocityEmpty.Name = "lblVelocityEmpty"
        '
        'tpPosition
        '
        Me.tpPosition.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpPosition.Controls.Add(Me.tlpPosition)
        Me.tpPosition.Controls.Add(Me.pnlPosition)
        resources.ApplyResources(Me.tpPosition, "tpPosition")
        Me.tpPosition.Name = "tpPosition"
        '
        'tlpPosition
        '
        resources.ApplyResources(Me.tlpPosition, "tlpPosition")
        Me.tlpPosition.Controls.Add(Me.lblUnderPosFaultLimitUnit, 5, 1)
        Me.tlpPosition.Controls.Add(Me.txtUnderPosFaultLimit, 4, 1)
        Me.tlpPosition.Controls.Add(Me.lblUnderPosFaultLimit, 3, 1)
        Me.tlpPosition.Controls.Add(Me.lblOverPosFaultLimitUnit, 2, 1)
        Me.tlpPosition.Controls.Add(Me.txtOverPosFaultLimit, 1, 1)
        Me.tlpPosition.Controls.Add(Me.lblOverPosFaultLimit, 0, 1)
        Me.tlpPosition.Controls.Add(Me.lblCommandForwardLimitUnit, 2, 0)
        Me.tlpPosition.Controls.Add(Me.lblCommandForwardLimit, 0, 0)
        Me.tlpPosition.Controls.Add(Me.lblCommandBackwardLimitUnit, 5, 0)
        Me.tlpPosition.Controls.Add(Me.lblCommandBackwardLimit, 3, 0)
        Me.tlpPosition.Controls.Add(Me.txtCommandForwardLimit, 1, 0)
        Me.tlpPosition.Controls.Add(Me.txtCommandBackwardLimit, 4, 0)
        Me.tlpPosition.Controls.Add(Me.lblFollowingErrorWindow, 0, 3)
        Me.tlpPosition.Controls.Add(Me.txtFollowingErrorWindow, 1, 3)
        Me.tlpPosition.Controls.Add(Me.lblFollowingErrorWindowUnit, 2, 3)
        Me.tlpPosition.Controls.Add(Me.lblFollowingErrorWindowTimeout, 3, 3)
        Me.tlpPosition.Controls.Add(Me.txtFollowingErrorWindowTimeout, 4, 3)
        Me.tlpPosition.Controls.Add(Me.lblFollowingErrorWindowTimeoutUnit, 5, 3)
        Me.tlpPosition.Controls.Add(Me.lblPositionWindowTimeoutUnit, 5, 2)
        Me.tlpPosition.Controls.Add(Me.txtPositionWindowTimeout, 4, 2)
        Me.tlpPosition.Controls.Add(Me.lblPositionWindowTimeout, 3, 2)
        Me.tlpPosition.Controls.Add(Me.lblPositionWindowUnit, 2, 2)
        Me.tlpPosition.Controls.Add(Me.txtPositionWindow, 1, 2)
        Me.tlpPosition.Controls.Add(Me.lblPositionWindow, 0, 2)
        Me.tlpPosition.ForeColor = System.Drawing.Color.White
        Me.tlpPosition.Name = "tlpPosition"
        '
        'lblUnderPosFaultLimitUnit
        '
        resources.ApplyResources(Me.lblUnderPosFaultLimitUnit, "lblUnderPosFaultLimitUnit")
        Me.lblUnderPosFaultLimitUnit.Name = "lblUnderPosFaultLimitUnit"
        '
        'txtUnderPosFaultLimit
        '
        resources.ApplyResources(Me.txtUnderPosFaultLimit, "txtUnderPosFaultLimit")
        Me.txtUnderPosFaultLimit.Name = "txtUnderPosFaultLimit"
        Me.txtUnderPosFaultLimit.Tag = "7"
        '
        'lblUnderPosFaultLimit
        '
        resources.ApplyResources(Me.lblUnderPosFaultLimit, "lblUnderPosFaultLimit")
        Me.lblUnderPosFaultLimit.Name = "lblUnderPosFaultLimit"
        '
        'lblOverPosFaultLimitUnit
        '
        resources.ApplyResources(Me.lblOverPosFaultLimitUnit, "lblOverPosFaultLimitUnit")
        Me.lblOverPosFaultLimitUnit.Name = "lblOverPosFaultLimitUnit"
        '
        'txtOverPosFaultLimit
        '
        resources.ApplyResources(Me.txtOverPosFaultLimit, "txtOverPosFaultLimit")
        Me.txtOverPosFaultLimit.Name = "txtOverPosFaultLimit"
        Me.txtOverPosFaultLimit.Tag = "6"
        '
        'lblOverPosFaultLimit
        '
        resources.ApplyResources(Me.lblOverPosFaultLimit, "lblOverPosFaultLimit")
        Me.lblOverPosFaultLimit.Name = "lblOverPosFaultLimit"
        '
        'lblCommandForwardLimitUnit
        '
        resources.ApplyResources(Me.lblCommandForwardLimitUnit, "lblCommandForwardLimitUnit")
        Me.lblCommandForwardLimitUnit.Name = "lblCommandForwardLimitUnit"
        '
        'lblCommandForwardLimit
        '
        resources.ApplyResources(Me.lblCommandForwardLimit, "lblCommandForwardLimit")
        Me.lblCommandForwardLimit.Name = "lblCommandForwardLimit"
        '
        'lblCommandBackwardLimitUnit
        '
        resources.ApplyResources(Me.lblCommandBackwardLimitUnit, "lblCommandBackwardLimitUnit")
        Me.lblCommandBackwardLimitUnit.Name = "lblCommandBackwardLimitUnit"
        '
        'lblCommandBackwardLimit
        '
        resources.ApplyResources(Me.lblCommandBackwardLimit, "lblCommandBackwardLimit")
        Me.lblCommandBackwardLimit.Name = "lblCommandBackwardLimit"
        '
        'txtCommandForwardLimit
        '
        resources.ApplyResources(Me.txtCommandForwardLimit, "txtCommandForwardLimit")
        Me.txtCommandForwardLimit.Name = "txtCommandForwardLimit"
        Me.txtCommandForwardLimit.Tag = "0"
        '
        'txtCommandBackwardLimit
        '
        resources.ApplyResources(Me.txtCommandBackwardLimit, "txtCommandBackwardLimit")
        Me.txtCommandBackwardLimit.Name = "txtCommandBackwardLimit"
        Me.txtCommandBackwardLimit.Tag = "1"
        '
        'lblFollowingErrorWindow
        '
        resources.ApplyResources(Me.lblFollowingErrorWindow, "lblFollowingErrorWindow")
        Me.lblFollowingErrorWindow.Name = "lblFollowingErrorWindow"
        '
        'txtFollowingErrorWindow
        '
        resources.ApplyResources(Me.txtFollowingErrorWindow, "txtFollowingErrorWindow")
        Me.txtFollowingErrorWindow.Name = "txtFollowingErrorWindow"
        Me.txtFollowingErrorWindow.Tag = "4"
        '
        'lblFollowingErrorWindowUnit
        '
        resources.ApplyResources(Me.lblFollowingErrorWindowUnit, "lblFollowingErrorWindowUnit")
        Me.lblFollowingErrorWindowUnit.Name = "lblFollowingErrorWindowUnit"
        '
        'lblFollowingErrorWindowTimeout
        '
        resources.ApplyResources(Me.lblFollowingErrorWindowTimeout, "lblFollowingErrorWindowTimeout")
        Me.lblFollowingErrorWindowTimeout.Name = "lblFollowingErrorWindowTimeout"
        '
        'txtFollowingErrorWindowTimeout
        '
        resources.ApplyResources(Me.txtFollowingErrorWindowTimeout, "txtFollowingErrorWindowTimeout")
        Me.txtFollowingErrorWindowTimeout.Name = "txtFollowingErrorWindowTimeout"
        Me.txtFollowingErrorWindowTimeout.Tag = "5"
        '
        'lblFollowingErrorWindowTimeoutUnit
        '
        resources.ApplyResources(Me.lblFollowingErrorWindowTimeoutUnit, "lblFollowingErrorWindowTimeoutUnit")
        Me.lblFollowingErrorWindowTimeoutUnit.Name = "lblFollowingErrorWindowTimeoutUnit"
        '
        'lblPositionWindowTimeoutUnit
        '
        resources.ApplyResources(Me.lblPositionWindowTimeoutUnit, "lblPositionWindowTimeoutUnit")
        Me.lblPositionWindowTimeoutUnit.Name = "lblPositionWindowTimeoutUnit"
        '
        'txtPositionWindowTimeout
        '
        resources.ApplyResources(Me.txtPositionWindowTimeout, "txtPositionWindowTimeout")
        Me.txtPositionWindowTimeout.Name = "txtPositionWindowTimeout"
        Me.txtPositionWindowTimeout.Tag = "3"
        '
        'lblPositionWindowTimeout
        '
        resources.ApplyResources(Me.lblPositionWindowTimeout, "lblPositionWindowTimeout")
        Me.lblPositionWindowTimeout.Name = "lblPositionWindowTimeout"
        '
        'lblPositionWindowUnit
        '
        resources.ApplyResources(Me.lblPositionWindowUnit, "lblPositionWindowUnit")
        Me.lblPositionWindowUnit.Name = "lblPositionWindowUnit"
        '
        'txtPositionWindow
        '
        resources.ApplyResources(Me.txtPositionWindow, "txtPositionWindow")
        Me.txtPositionWindow.Name = "txtPositionWindow"
        Me.txtPositionWindow.Tag = "2"
        '
        'lblPositionWindow
        '
        resources.ApplyResources(Me.lblPositionWindow, "lblPositionWindow")
        Me.lblPositionWindow.Name = "lblPositionWindow"
        '
        'pnlPosition
        '
        Me.pnlPosition.BackgroundImage = My.Resources.Resources.MP_Position
        resources.ApplyResources(Me.pnlPosition, "pnlPosition")
        Me.pnlPosition.Name = "pnlPosition"
        '
        'tpModulo
        '
        Me.tpModulo.Controls.Add(Me.tlpRange)
        resources.ApplyResources(Me.tpModulo, "tpModulo")
        Me.tpModulo.Name = "tpModulo"
        '
        'tlpRange
        '
        resources.ApplyResources(Me.tlpRange, "tlpRange")
        Me.tlpRange.Controls.Add(Me.txtRangeMin, 1, 1)
        Me.tlpRange.Controls.Add(Me.lblRangeMaxUnit, 2, 0)
        Me.tlpRange.Controls.Add(Me.lblRangeMax, 0, 0)
        Me.tlpRange.Controls.Add(Me.lblRangeMin, 0, 1)
        Me.tlpRange.Controls.Add(Me.lblRangeMinUnit, 2, 1)
        Me.tlpRange.Controls.Add(Me.txtRangeMax, 1, 0)
        Me.tlpRange.Name = "tlpRange"
        '
        'txtRangeMin
        '
        Me.txtRangeMin.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRangeMin, "txtRangeMin")
        Me.txtRangeMin.Name = "txtRangeMin"
        '
        'lblRangeMaxUnit
        '
        resources.ApplyResources(Me.lblRangeMaxUnit, "lblRangeMaxUnit")
        Me.lblRangeMaxUnit.ForeColor = System.Drawing.Color.White
        Me.lblRangeMaxUnit.Name = "lblRangeMaxUnit"
        '
        'lblRangeMax
        '
        resources.ApplyResources(Me.lblRangeMax, "lblRangeMax")
        Me.lblRangeMax.ForeColor = System.Drawing.Color.White
        Me.lblRangeMax.Name = "lblRangeMax"
        '
        'lblRangeMin
        '
        resources.ApplyResources(Me.lblRangeMin, "lblRangeMin")
        Me.lblRangeMin.ForeColor = System.Drawing.Color.White
        Me.lblRangeMin.Name = "lblRangeMin"
        '
        'lblRangeMinUnit
        '
        resources.ApplyResources(Me.lblRangeMinUnit, "lblRangeMinUnit")
        Me.lblRangeMinUnit.ForeColor = System.Drawing.Color.White
        Me.lblRangeMinUnit.Name = "lblRangeMinUnit"
        '
        'txtRangeMax
        '
        Me.txtRangeMax.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRangeMax, "txtRangeMax")
        Me.txtRangeMax.Name = "txtRangeMax"
        '
        'tpMotorStuck
        '
        Me.tpMotorStuck.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpMotorStuck.Controls.Add(Me.gbMotorStuckThreshold)
        resources.ApplyResources(Me.tpMotorStuck, "tpMotorStuck")
        Me.tpMotorStuck.Name = "tpMotorStuck"
        '
        'gbMotorStuckThreshold
        '
        Me.gbMotorStuckThreshold.Controls.Add(Me.tlpMotorStuck)
        resources.ApplyResources(Me.gbMotorStuckThreshold, "gbMotorStuckThreshold")
        Me.gbMotorStuckThreshold.ForeColor = System.Drawing.Color.White
        Me.gbMotorStuckThreshold.Name = "gbMotorStuckThreshold"
        Me.gbMotorStuckThreshold.TabStop = False
        '
        'tlpMotorStuck
        '
        resources.ApplyResources(Me.tlpMotorStuck, "tlpMotorStuck")
        Me.tlpMotorStuck.Controls.Add(Me.lblCurrent, 0, 0)
        Me.tlpMotorStuck.Controls.Add(Me.lblVelocity, 0, 1)
        Me.tlpMotorStuck.Controls.Add(Me.lblPeriod, 0, 2)
        Me.tlpMotorStuck.Controls.Add(Me.lblCurrentUnit, 2, 0)
        Me.tlpMotorStuck.Controls.Add(Me.lblVelocityUnit, 2, 1)
        Me.tlpMotorStuck.Controls.Add(Me.lblPeriodUnit, 2, 2)
        Me.tlpMotorStuck.Controls.Add(Me.txtCurrent, 1, 0)
        Me.tlpMotorStuck.Controls.Add(Me.txtPeriod, 1, 2)
        Me.tlpMotorStuck.Controls.Add(Me.txtVelocity, 1, 1)
        Me.tlpMotorStuck.Name = "tlpMotorStuck"
        '
        'lblCurrent
        '
        resources.ApplyResources(Me.lblCurrent, "lblCurrent")
        Me.lblCurrent.Name = "lblCurrent"
        '
        'lblVelocity
        '
        resources.ApplyResources(Me.lblVelocity, "lblVelocity")
        Me.lblVelocity.Name = "lblVelocity"
        '
        'lblPeriod
        '
        resources.ApplyResources(Me.lblPeriod, "lblPeriod")
        Me.lblPeriod.Name = "lblPeriod"
        '
        'lblCurrentUnit
        '
        resources.ApplyResources(Me.lblCurrentUnit, "lblCurrentUnit")
        Me.lblCurrentUnit.Name = "lblCurrentUnit"
        '
        'lblVelocityUnit
        '
        resources.ApplyResources(Me.lblVelocityUnit, "lblVelocityUnit")
        Me.lblVelocityUnit.Name = "lblVelocityUnit"
        '
        'lblPeriodUnit
        '
        resources.ApplyResources(Me.lblPeriodUnit, "lblPeriodUnit")
        Me.lblPeriodUnit.Name = "lblPeriodUnit"
        '
        'txtCurrent
        '
        Me.txtCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtCurrent, "txtCurrent")
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.Tag = "0"
        '
        'txtPeriod
        '
        Me.txtPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtPeriod, "txtPeriod")
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.Tag = "2"
        '
        'txtVelocity
        '
        Me.txtVelocity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtVelocity, "txtVelocity")
        Me.txtVelocity.Name = "txtVelocity"
        Me.txtVelocity.Tag = "1"
        '
        'tpPowerStage
        '
        Me.tpPowerStage.Controls.Add(Me.tlpDriverTemperature)
        Me.tpPowerStage.Controls.Add(Me.gbExtrn5V)
        Me.tpPowerStage.Controls.Add(Me.gbTemperProt)
        Me.tpPowerStage.Controls.Add(Me.gbFreq)
        Me.tpPowerStage.Controls.Add(Me.gbVoltage)
        Me.tpPowerStage.Controls.Add(Me.gbDCBus)
        resources.ApplyResources(Me.tpPowerStage, "tpPowerStage")
        Me.tpPowerStage.Name = "tpPowerStage"
        '
        'tlpDriverTemperature
        '
        resources.ApplyResources(Me.tlpDriverTemperature, "tlpDriverTemperature")
        Me.tlpDriverTemperature.Controls.Add(Me.lblDriverTemperature, 0, 0)
        Me.tlpDriverTemperature.Controls.Add(Me.lblDriverTemperatureUnit, 2, 0)
        Me.tlpDriverTemperature.Controls.Add(Me.txtDriverTemperature, 1, 0)
        Me.tlpDriverTemperature.Name = "tlpDriverTemperature"
        '
        'lblDriverTemperature
        '
        resources.ApplyResources(Me.lblDriverTemperature, "lblDriverTemperature")
        Me.lblDriverTemperature.ForeColor = System.Drawing.Color.White
        Me.lblDriverTemperature.Name = "lblDriverTemperature"
        '
        'lblDriverTemperatureUnit
        '
        resources.ApplyResources(Me.lblDriverTemperatureUnit, "lblDriverTemperatureUnit")
        Me.lblDriverTemperatureUnit.ForeColor = System.Drawing.Color.White
        Me.lblDriverTemperatureUnit.Name = "lblDriverTemperatureUnit"
        '
        'txtDriverTemperature
        '
        Me.txtDriverTemperature.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtDriverTemperature, "txtDriverTemperature")
        Me.txtDriverTemperature.ForeColor = System.Drawing.Color.White
        Me.txtDriverTemperature.Name = "txtDriverTemperature"
        '
        'gbExtrn5V
        '
        Me.gbExtrn5V.Controls.Add(Me.tlp5VReadyTime)
        Me.gbExtrn5V.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbExtrn5V, "gbExtrn5V")
        Me.gbExtrn5V.Name = "gbExtrn5V"
        Me.gbExtrn5V.TabStop = False
        '
        'tlp5VReadyTime
        '
        resources.ApplyResources(Me.tlp5VReadyTime, "tlp5VReadyTime")
        Me.tlp5VReadyTime.Controls.Add(Me.lbl5VReadTime, 0, 0)
        Me.tlp5VReadyTime.Controls.Add(Me.lblTimeoutUnit, 2, 0)
        Me.tlp5VReadyTime.Controls.Add(Me.txtReadyTime, 1, 0)
        Me.tlp5VReadyTime.Name = "tlp5VReadyTime"
        '
        'lbl5VReadTime
        '
        resources.ApplyResources(Me.lbl5VReadTime, "lbl5VReadTime")
        Me.lbl5VReadTime.ForeColor = System.Drawing.Color.White
        Me.lbl5VReadTime.Name = "lbl5VReadTime"
        '
        'lblTimeoutUnit
        '
        resources.ApplyResources(Me.lblTimeoutUnit, "lblTimeoutUnit")
        Me.lblTimeoutUnit.ForeColor = System.Drawing.Color.White
        Me.lblTimeoutUnit.Name = "lblTimeoutUnit"
        '
        'txtReadyTime
        '
        resources.ApplyResources(Me.txtReadyTime, "txtReadyTime")
        Me.txtReadyTime.Name = "txtReadyTime"
        '
        'gbTemperProt
        '
        Me.gbTemperProt.Controls.Add(Me.tlpOTP)
        resources.ApplyResources(Me.gbTemperProt, "gbTemperProt")
        Me.gbTemperProt.ForeColor = System.Drawing.Color.White
        Me.gbTemperProt.Name = "gbTemperProt"
        Me.gbTemperProt.TabStop = False
        '
        'tlpOTP
        '
        resources.ApplyResources(Me.tlpOTP, "tlpOTP")
        Me.tlpOTP.Controls.Add(Me.txtOTPClearLvl, 1, 3)
        Me.tlpOTP.Controls.Add(Me.txtOTPTripLvl, 1, 2)
        Me.tlpOTP.Controls.Add(Me.lblOTPInVolt, 0, 0)
        Me.tlpOTP.Controls.Add(Me.lblOTPMode, 0, 1)
        Me.tlpOTP.Controls.Add(Me.lblOTPTrip, 0, 2)
        Me.tlpOTP.Controls.Add(Me.lblOTPClear, 0, 3)
        Me.tlpOTP.Controls.Add(Me.txtTempAnaInput, 1, 0)
        Me.tlpOTP.Controls.Add(Me.cbOTPMode, 1, 1)
        Me.tlpOTP.Name = "tlpOTP"
        '
        'txtOTPClearLvl
        '
        Me.txtOTPClearLvl.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOTPClearLvl, "txtOTPClearLvl")
        Me.txtOTPClearLvl.Name = "txtOTPClearLvl"
        '
        'txtOTPTripLvl
        '
        Me.txtOTPTripLvl.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOTPTripLvl, "txtOTPTripLvl")
        Me.txtOTPTripLvl.Name = "txtOTPTripLvl"
        '
        'lblOTPInVolt
        '
        resources.ApplyResources(Me.lblOTPInVolt, "lblOTPInVolt")
        Me.lblOTPInVolt.ForeColor = System.Drawing.Color.White
        Me.lblOTPInVolt.Name = "lblOTPInVolt"
        '
        'lblOTPMode
        '
        resources.ApplyResources(Me.lblOTPMode, "lblOTPMode")
        Me.lblOTPMode.ForeColor = System.Drawing.Color.White
        Me.lblOTPMode.Name = "lblOTPMode"
        '
        'lblOTPTrip
        '
        resources.ApplyResources(Me.lblOTPTrip, "lblOTPTrip")
        Me.lblOTPTrip.ForeColor = System.Drawing.Color.White
        Me.lblOTPTrip.Name = "lblOTPTrip"
        '
        'lblOTPClear
        '
        resources.ApplyResources(Me.lblOTPClear, "lblOTPClear")
        Me.lblOTPClear.ForeColor = System.Drawing.Color.White
        Me.lblOTPClear.Name = "lblOTPClear"
        '
        'txtTempAnaInput
        '
        Me.txtTempAnaInput.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtTempAnaInput, "txtTempAnaInput")
        Me.txtTempAnaInput.ForeColor = System.Drawing.Color.White
        Me.txtTempAnaInput.Name = "txtTempAnaInput"
        Me.txtTempAnaInput.ReadOnly = True
        '
        'cbOTPMode
        '
        Me.cbOTPMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOTPMode.FormattingEnabled = True
        Me.cbOTPMode.Items.AddRange(New Object() {resources.GetString("cbOTPMode.Items"), resources.GetString("cbOTPMode.Items1"), resources.GetString("cbOTPMode.Items2")})
        resources.ApplyResources(Me.cbOTPMode, "cbOTPMode")
        Me.cbOTPMode.Name = "cbOTPMode"
        '
        'gbFreq
        '
        Me.gbFreq.Controls.Add(Me.tlpFreqlevel)
        resources.ApplyResources(Me.gbFreq, "gbFreq")
        Me.gbFreq.ForeColor = System.Drawing.Color.White
        Me.gbFreq.Name = "gbFreq"
        Me.gbFreq.TabStop = False
        '
        'tlpFreqlevel
        '
        resources.ApplyResources(Me.tlpFreqlevel, "tlpFreqlevel")
        Me.tlpFreqlevel.Controls.Add(Me.lblFreq, 0, 0)
        Me.tlpFreqlevel.Controls.Add(Me.lblOVFreqL, 0, 1)
        Me.tlpFreqlevel.Controls.Add(Me.lblUFreqL, 0, 2)
        Me.tlpFreqlevel.Controls.Add(Me.txtACFreq, 1, 0)
        Me.tlpFreqlevel.Controls.Add(Me.txtOverFreqLel, 1, 1)
        Me.tlpFreqlevel.Controls.Add(Me.txtUnderFreqLel, 1, 2)
        Me.tlpFreqlevel.Name = "tlpFreqlevel"
        '
        'lblFreq
        '
        resources.ApplyResources(Me.lblFreq, "lblFreq")
        Me.lblFreq.ForeColor = System.Drawing.Color.White
        Me.lblFreq.Name = "lblFreq"
        '
        'lblOVFreqL
        '
        resources.ApplyResources(Me.lblOVFreqL, "lblOVFreqL")
        Me.lblOVFreqL.ForeColor = System.Drawing.Color.White
        Me.lblOVFreqL.Name = "lblOVFreqL"
        '
        'lblUFreqL
        '
        resources.ApplyResources(Me.lblUFreqL, "lblUFreqL")
        Me.lblUFreqL.ForeColor = System.Drawing.Color.White
        Me.lblUFreqL.Name = "lblUFreqL"
        '
        'txtACFreq
        '
        Me.txtACFreq.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtACFreq, "txtACFreq")
        Me.txtACFreq.ForeColor = System.Drawing.Color.White
        Me.txtACFreq.Name = "txtACFreq"
        Me.txtACFreq.ReadOnly = True
        '
        'txtOverFreqLel
        '
        Me.txtOverFreqLel.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOverFreqLel, "txtOverFreqLel")
        Me.txtOverFreqLel.Name = "txtOverFreqLel"
        '
        'txtUnderFreqLel
        '
        Me.txtUnderFreqLel.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtUnderFreqLel, "txtUnderFreqLel")
        Me.txtUnderFreqLel.Name = "txtUnderFreqLel"
        '
        'gbVoltage
        '
        Me.gbVoltage.Controls.Add(Me.tlpVoltage)
        resources.ApplyResources(Me.gbVoltage, "gbVoltage")
        Me.gbVoltage.ForeColor = System.Drawing.Color.White
        Me.gbVoltage.Name = "gbVoltage"
        Me.gbVoltage.TabStop = False
        '
        'tlpVoltage
        '
        resources.ApplyResources(Me.tlpVoltage, "tlpVoltage")
        Me.tlpVoltage.Controls.Add(Me.txtTripVoltageLow, 1, 1)
        Me.tlpVoltage.Controls.Add(Me.lblTripVoltageHigh, 0, 0)
        Me.tlpVoltage.Controls.Add(Me.lblTripVoltageLow, 0, 1)
        Me.tlpVoltage.Controls.Add(Me.txtTripVoltageHigh, 1, 0)
        Me.tlpVoltage.Name = "tlpVoltage"
        '
        'txtTripVoltageLow
        '
        Me.txtTripVoltageLow.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtTripVoltageLow, "txtTripVoltageLow")
        Me.txtTripVoltageLow.Name = "txtTripVoltageLow"
        '
        'lblTripVoltageHigh
        '
        resources.ApplyResources(Me.lblTripVoltageHigh, "lblTripVoltageHigh")
        Me.lblTripVoltageHigh.ForeColor = System.Drawing.Color.White
        Me.lblTripVoltageHigh.Name = "lblTripVoltageHigh"
        '
        'lblTripVoltageLow
        '
        resources.ApplyResources(Me.lblTripVoltageLow, "lblTripVoltageLow")
        Me.lblTripVoltageLow.ForeColor = System.Drawing.Color.White
        Me.lblTripVoltageLow.Name = "lblTripVoltageLow"
        '
        'txtTripVoltageHigh
        '
        Me.txtTripVoltageHigh.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtTripVoltageHigh, "txtTripVoltageHigh")
        Me.txtTripVoltageHigh.Name = "txtTripVoltageHigh"
        '
        'gbDCBus
        '
        Me.gbDCBus.Controls.Add(Me.tlpAdvancedOption)
        resources.ApplyResources(Me.gbDCBus, "gbDCBus")
        Me.gbDCBus.ForeColor = System.Drawing.Color.White
        Me.gbDCBus.Name = "gbDCBus"
        Me.gbDCBus.TabStop = False
        '
        'tlpAdvancedOption
        '
        resources.ApplyResources(Me.tlpAdvancedOption, "tlpAdvancedOption")
        Me.tlpAdvancedOption.Controls.Add(Me.lblUVPLim, 0, 2)
        Me.tlpAdvancedOption.Controls.Add(Me.lblOVPLim, 0, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.txtUVPLim, 1, 2)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVDCF, 0, 0)
        Me.tlpAdvancedOption.Controls.Add(Me.txtOVPLim, 1, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVDC, 1, 0)
        Me.tlpAdvancedOption.Name = "tlpAdvancedOption"
        '
        'lblUVPLim
        '
        resources.ApplyResources(Me.lblUVPLim, "lblUVPLim")
        Me.lblUVPLim.ForeColor = System.Drawing.Color.White
        Me.lblUVPLim.Name = "lblUVPLim"
        '
        'lblOVPLim
        '
        resources.ApplyResources(Me.lblOVPLim, "lblOVPLim")
        Me.lblOVPLim.ForeColor = System.Drawing.Color.White
        Me.lblOVPLim.Name = "lblOVPLim"
        '
        'txtUVPLim
        '
        Me.txtUVPLim.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtUVPLim, "txtUVPLim")
        Me.txtUVPLim.Name = "txtUVPLim"
        '
        'lblVDCF
        '
        resources.ApplyResources(Me.lblVDCF, "lblVDCF")
        Me.lblVDCF.ForeColor = System.Drawing.Color.White
        Me.lblVDCF.Name = "lblVDCF"
        '
        'txtOVPLim
        '
        Me.txtOVPLim.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOVPLim, "txtOVPLim")
        Me.txtOVPLim.Name = "txtOVPLim"
        '
        'txtVDC
        '
        Me.txtVDC.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtVDC, "txtVDC")
        Me.txtVDC.ForeColor = System.Drawing.Color.White
        Me.txtVDC.Name = "txtVDC"
        Me.txtVDC.ReadOnly = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'SettingMP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.tabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingMP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tabControl.ResumeLayout(False)
        Me.tpCurrent.ResumeLayout(False)
        Me.tlpCurrent.ResumeLayout(False)
        Me.tlpCurrent.PerformLayout()
        Me.tpVelocity.ResumeLayout(False)
        Me.tlpVelocity.ResumeLayout(False)
        Me.tlpVelocity.PerformLayout()
        Me.tpPosition.ResumeLayout(False)
        Me.tlpPosition.ResumeLayout(False)
        Me.tlpPosition.PerformLayout()
        Me.tpModulo.ResumeLayout(False)
        Me.tlpRange.ResumeLayout(False)
        Me.tlpRange.PerformLayout()
        Me.tpMotorStuck.ResumeLayout(False)
        Me.gbMotorStuckThreshold.ResumeLayout(False)
        Me.tlpMotorStuck.ResumeLayout(False)
        Me.tlpMotorStuck.PerformLayout()
        Me.tpPowerStage.ResumeLayout(False)
        Me.tlpDriverTemperature.ResumeLayout(False)
        Me.tlpDriverTemperature.PerformLayout()
        Me.gbExtrn5V.ResumeLayout(False)
        Me.tlp5VReadyTime.ResumeLayout(False)
        Me.tlp5VReadyTime.PerformLayout()
        Me.gbTemperProt.ResumeLayout(False)
        Me.tlpOTP.ResumeLayout(False)
        Me.tlpOTP.PerformLayout()
        Me.gbFreq.ResumeLayout(False)
        Me.tlpFreqlevel.ResumeLayout(False)
        Me.tlpFreqlevel.PerformLayout()
        Me.gbVoltage.ResumeLayout(False)
        Me.tlpVoltage.ResumeLayout(False)
        Me.tlpVoltage.PerformLayout()
        Me.gbDCBus.ResumeLayout(False)
        Me.tlpAdvancedOption.ResumeLayout(False)
        Me.tlpAdvancedOption.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
