Partial Class Scope
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scope))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCollapse = New System.Windows.Forms.Button()
        Me.tceScope = New CSharpWin.TabControlEx()
        Me.tpScopeSetting = New System.Windows.Forms.TabPage()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.tlpMiddle = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTriggerLevel2 = New System.Windows.Forms.TextBox()
        Me.txtTriggerLevel1 = New System.Windows.Forms.TextBox()
        Me.cbbTriggerChannel = New System.Windows.Forms.ComboBox()
        Me.tbPreTrigger = New System.Windows.Forms.TrackBar()
        Me.cbbTriggerType = New System.Windows.Forms.ComboBox()
        Me.lblTriggerLevel2 = New System.Windows.Forms.Label()
        Me.lblTriggerChannel = New System.Windows.Forms.Label()
        Me.lblTriggerLevel1 = New System.Windows.Forms.Label()
        Me.lblTriggerType = New System.Windows.Forms.Label()
        Me.cbbCh8 = New System.Windows.Forms.ComboBox()
        Me.lblPreTrigger = New System.Windows.Forms.Label()
        Me.cbbCh7 = New System.Windows.Forms.ComboBox()
        Me.cbbCh6 = New System.Windows.Forms.ComboBox()
        Me.cbbCh5 = New System.Windows.Forms.ComboBox()
        Me.cbbCh1 = New System.Windows.Forms.ComboBox()
        Me.lblChSource2 = New System.Windows.Forms.Label()
        Me.lblChHeader2 = New System.Windows.Forms.Label()
        Me.lblChSource1 = New System.Windows.Forms.Label()
        Me.lblChHeader1 = New System.Windows.Forms.Label()
        Me.lblCh1 = New System.Windows.Forms.Label()
        Me.lblCh2 = New System.Windows.Forms.Label()
        Me.lblCh3 = New System.Windows.Forms.Label()
        Me.lblCh4 = New System.Windows.Forms.Label()
        Me.lblCh5 = New System.Windows.Forms.Label()
        Me.lblCh6 = New System.Windows.Forms.Label()
        Me.lblCh7 = New System.Windows.Forms.Label()
        Me.lblCh8 = New System.Windows.Forms.Label()
        Me.cbbCh2 = New System.Windows.Forms.ComboBox()
        Me.cbbCh3 = New System.Windows.Forms.ComboBox()
        Me.cbbCh4 = New System.Windows.Forms.ComboBox()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.btnStartRecord = New System.Windows.Forms.Button()
        Me.btnStopRecord = New System.Windows.Forms.Button()
        Me.chkAutoLog = New System.Windows.Forms.CheckBox()
        Me.tlpScope = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSampleRate = New System.Windows.Forms.Label()
        Me.lblSampleRateUnit = New System.Windows.Forms.Label()
        Me.lblScopeType = New System.Windows.Forms.Label()
        Me.cbbScopeType = New System.Windows.Forms.ComboBox()
        Me.lblSampleCount = New System.Windows.Forms.Label()
        Me.cbbSampleRate = New System.Windows.Forms.ComboBox()
        Me.cbbSampleCount = New System.Windows.Forms.ComboBox()
        Me.lblSampleTime = New System.Windows.Forms.Label()
        Me.lblSampleTimeUnit = New System.Windows.Forms.Label()
        Me.lblSampleTimeValue = New System.Windows.Forms.Label()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSaveToCustom = New System.Windows.Forms.Button()
        Me.cbbPreSetting = New System.Windows.Forms.ComboBox()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.tpTrialRun = New System.Windows.Forms.TabPage()
        Me.pnlMotor = New System.Windows.Forms.Panel()
        Me.gbPPRepeat = New System.Windows.Forms.GroupBox()
        Me.txtPPDwellTime = New System.Windows.Forms.TextBox()
        Me.btnPP_MoveStop = New System.Windows.Forms.Button()
        Me.lblPPDwellTime = New System.Windows.Forms.Label()
        Me.gbPPMoveRelative = New System.Windows.Forms.GroupBox()
        Me.btnPP_ReltMoveForward = New System.Windows.Forms.Button()
        Me.btnPP_ReltMoveBackward = New System.Windows.Forms.Button()
        Me.chkPPRelativeRepetitive = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPPTP = New System.Windows.Forms.Label()
        Me.txtPPTargetPosition = New System.Windows.Forms.TextBox()
        Me.lblPPTPUnit = New System.Windows.Forms.Label()
        Me.tlpController = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnMotorON = New System.Windows.Forms.Button()
        Me.lblControlMode = New System.Windows.Forms.Label()
        Me.cbbControlMode = New System.Windows.Forms.ComboBox()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnReverse = New System.Windows.Forms.Button()
        Me.gbPPMoveAbsolute = New System.Windows.Forms.GroupBox()
        Me.chkPPAbsoluteRepetitive = New System.Windows.Forms.CheckBox()
        Me.btnPP_AbsMoveToPosB = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPP_AbsPosB = New System.Windows.Forms.Label()
        Me.txtPP_AbsPosB = New System.Windows.Forms.TextBox()
        Me.lblPP_AbsPosBUnit = New System.Windows.Forms.Label()
        Me.btnPP_AbsSetPosB = New System.Windows.Forms.Button()
        Me.btnPP_AbsMoveToPosA = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPP_AbsPosA = New System.Windows.Forms.Label()
        Me.txtPP_AbsPosA = New System.Windows.Forms.TextBox()
        Me.lblPP_AbsPosAUnit = New System.Windows.Forms.Label()
        Me.btnPP_AbsSetPosA = New System.Windows.Forms.Button()
        Me.tceControlPanel = New CSharpWin.TabControlEx()
        Me.tpDirectPosition = New System.Windows.Forms.TabPage()
        Me.tlpDP = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDPTP = New System.Windows.Forms.Label()
        Me.txtDPTP = New System.Windows.Forms.TextBox()
        Me.lblDPTPUnit = New System.Windows.Forms.Label()
        Me.tpDirectVelocity = New System.Windows.Forms.TabPage()
        Me.tlpDV = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDVTV = New System.Windows.Forms.Label()
        Me.txtDVTV = New System.Windows.Forms.TextBox()
        Me.lblDVTVUnit = New System.Windows.Forms.Label()
        Me.tpDirectCurrent = New System.Windows.Forms.TabPage()
        Me.tlpDC = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDCTC = New System.Windows.Forms.Label()
        Me.txtDCTC = New System.Windows.Forms.TextBox()
        Me.lblDCTCUnit = New System.Windows.Forms.Label()
        Me.lblIdRefSoft = New System.Windows.Forms.Label()
        Me.lblIdRefSoftUnit = New System.Windows.Forms.Label()
        Me.txtIdRefSoft = New System.Windows.Forms.TextBox()
        Me.tpProfilePosition = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPPDecelerationUnit = New System.Windows.Forms.Label()
        Me.lblPPVelocity = New System.Windows.Forms.Label()
        Me.lblPPDeceleration = New System.Windows.Forms.Label()
        Me.lblPPAcceleration = New System.Windows.Forms.Label()
        Me.txtPPDeceleration = New System.Windows.Forms.TextBox()
        Me.lblPPVelocityUnit = New System.Windows.Forms.Label()
        Me.lblPPAccelerationUnit = New System.Windows.Forms.Label()
        Me.txtPPVelocity = New System.Windows.Forms.TextBox()
        Me.txtPPAcceleration = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSCurveSmplTimeUnit = New System.Windows.Forms.Label()
        Me.lblSCurveSmplTime = New System.Windows.Forms.Label()
        Me.txtSCurveSmplTime = New System.Windows.Forms.TextBox()
        Me.tpProfileVelocity = New System.Windows.Forms.TabPage()
        Me.tlpPVLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPVDecelerationUnit = New System.Windows.Forms.Label()
        Me.lblPVVelocityUnit = New System.Windows.Forms.Label()
        Me.lblPVAcceleration = New System.Windows.Forms.Label()
        Me.lblPVDeceleration = New System.Windows.Forms.Label()
        Me.lblPVTVUnit = New System.Windows.Forms.Label()
        Me.lblPVVelocity = New System.Windows.Forms.Label()
        Me.lblPVAccelerationUnit = New System.Windows.Forms.Label()
        Me.txtTargetVelocity = New System.Windows.Forms.TextBox()
        Me.txtPVDeceleration = New System.Windows.Forms.TextBox()
        Me.lblTargetVelocity = New System.Windows.Forms.Label()
        Me.txtPVAcceleration = New System.Windows.Forms.TextBox()
        Me.txtPVVelocity = New System.Windows.Forms.TextBox()
        Me.tpProfileCurrent = New System.Windows.Forms.TabPage()
        Me.tlpPCLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCurrentSlopeUnit = New System.Windows.Forms.Label()
        Me.lblTargetCurrentUnit = New System.Windows.Forms.Label()
        Me.lblCurrentSlope = New System.Windows.Forms.Label()
        Me.txtTargetCurrent = New System.Windows.Forms.TextBox()
        Me.txtCurrentSlope = New System.Windows.Forms.TextBox()
        Me.lblTargetCurrent = New System.Windows.Forms.Label()
        Me.tpDriveDisable = New System.Windows.Forms.TabPage()
        Me.tpGain = New System.Windows.Forms.TabPage()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Copyto1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copyto2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copyto3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtV0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtI0 = New System.Windows.Forms.TextBox()
        Me.lblzI1 = New System.Windows.Forms.Label()
        Me.txtV1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtI1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtI2 = New System.Windows.Forms.TextBox()
        Me.rb3rd = New System.Windows.Forms.RadioButton()
        Me.rb2nd = New System.Windows.Forms.RadioButton()
        Me.rb1st = New System.Windows.Forms.RadioButton()
        Me.tlpGainPosition = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPosIKd = New System.Windows.Forms.TextBox()
        Me.lblPosIKd = New System.Windows.Forms.Label()
        Me.txtPosIKi = New System.Windows.Forms.TextBox()
        Me.lblPosIKi = New System.Windows.Forms.Label()
        Me.txtPosIKp = New System.Windows.Forms.TextBox()
        Me.lblPosIKp = New System.Windows.Forms.Label()
        Me.txtPosKi = New System.Windows.Forms.TextBox()
        Me.txtPosKp = New System.Windows.Forms.TextBox()
        Me.lblPosKp = New System.Windows.Forms.Label()
        Me.lblPosKi = New System.Windows.Forms.Label()
        Me.tlpGainVelocity = New System.Windows.Forms.TableLayoutPanel()
        Me.txtVelKp = New System.Windows.Forms.TextBox()
        Me.lblVelKp = New System.Windows.Forms.Label()
        Me.lblVelKi = New System.Windows.Forms.Label()
        Me.txtVelKi = New System.Windows.Forms.TextBox()
        Me.tlpCurVel = New System.Windows.Forms.TableLayoutPanel()
        Me.txtVelKpVI = New System.Windows.Forms.TextBox()
        Me.lblCurKp = New System.Windows.Forms.Label()
        Me.txtCurKp = New System.Windows.Forms.TextBox()
        Me.lblCurKi = New System.Windows.Forms.Label()
        Me.txtVelKpAI = New System.Windows.Forms.TextBox()
        Me.lblVelKpAI = New System.Windows.Forms.Label()
        Me.lblCurKpRFF = New System.Windows.Forms.Label()
        Me.txtCurKi = New System.Windows.Forms.TextBox()
        Me.lblVelKpVI = New System.Windows.Forms.Label()
        Me.txtCurKpRFF = New System.Windows.Forms.TextBox()
        Me.tpScript = New System.Windows.Forms.TabPage()
        Me.pnlScript = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtStepNumber = New System.Windows.Forms.TextBox()
        Me.lblStepNumber = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnScriptPause = New System.Windows.Forms.Button()
        Me.btnScriptStop = New System.Windows.Forms.Button()
        Me.btnScriptRun = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripPlot = New System.Windows.Forms.ToolStripSplitButton()
        Me.NewPlotToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripWindow = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CloseAllWindowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontalAlignmentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerticalAlignmentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslScopeStatusKey = New System.Windows.Forms.ToolStripLabel()
        Me.tslScopeStatusValue = New System.Windows.Forms.ToolStripLabel()
        Me.tspbScopeStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.timerPPmodeDwellTime = New System.Windows.Forms.Timer(Me.components)
        Me.tspBottom = New System.Windows.Forms.ToolStrip()
        Me.tslDriverKey = New System.Windows.Forms.ToolStripLabel()
        Me.tslDriverVal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbMSKey = New System.Windows.Forms.ToolStripButton()
        Me.tslMSVal = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbErrorCodeKey = New System.Windows.Forms.ToolStripButton()
        Me.tslErrorCodeVal = New System.Windows.Forms.ToolStripLabel()
        Me.tsbClearFault = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLog = New System.Windows.Forms.ToolStripButton()
        Me.tslLinkCpc = New System.Windows.Forms.ToolStripLabel()
        Me.tsbBootLoader = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        Me.tceScope.SuspendLayout()
        Me.tpScopeSetting.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.tlpMiddle.SuspendLayout()
        CType(Me.tbPreTrigger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.tlpScope.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpTrialRun.SuspendLayout()
        Me.pnlMotor.SuspendLayout()
        Me.gbPPRepeat.SuspendLayout()
        Me.gbPPMoveRelative.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpController.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbPPMoveAbsolute.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tceControlPanel.SuspendLayout()
        Me.tpDirectPosition.SuspendLayout()
        Me.tlpDP.SuspendLayout()
        Me.tpDirectVelocity.SuspendLayout()
        Me.tlpDV.SuspendLayout()
        Me.tpDirectCurrent.SuspendLayout()
        Me.tlpDC.SuspendLayout()
        Me.tpProfilePosition.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.tpProfileVelocity.SuspendLayout()
        Me.tlpPVLayout.SuspendLayout()
        Me.tpProfileCurrent.SuspendLayout()
        Me.tlpPCLayout.SuspendLayout()
        Me.tpGain.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpGainPosition.SuspendLayout()
        Me.tlpGainVelocity.SuspendLayout()
        Me.tlpCurVel.SuspendLayout()
        Me.tpScript.SuspendLayout()
        Me.pnlScript.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tspBottom.SuspendLayout()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.Add(Me.btnCollapse)
        Me.Panel1.Controls.Add(Me.tceScope)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'btnCollapse
        resources.ApplyResources(Me.btnCollapse, "btnCollapse")
        Me.btnCollapse.BackColor = System.Drawing.Color.DarkGray
        Me.btnCollapse.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.UseVisualStyleBackColor = False
        'tceScope
        Me.tceScope.ArrowColor = System.Drawing.Color.DimGray
        Me.tceScope.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tceScope.BaseColor = System.Drawing.Color.LightGray
        Me.tceScope.BorderColor = System.Drawing.Color.White
        Me.tceScope.Controls.Add(Me.tpScopeSetting)
        Me.tceScope.Controls.Add(Me.tpTrialRun)
        Me.tceScope.Controls.Add(Me.tpGain)
        Me.tceScope.Controls.Add(Me.tpScript)
        resources.ApplyResources(Me.tceScope, "tceScope")
        Me.tceScope.Name = "tceScope"
        Me.tceScope.SelectedIndex = 0
        'tpScopeSetting
        resources.ApplyResources(Me.tpScopeSetting, "tpScopeSetting")
        Me.tpScopeSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpScopeSetting.Controls.Add(Me.pnlMiddle)
        Me.tpScopeSetting.Controls.Add(Me.pnlLeft)
        Me.tpScopeSetting.Controls.Add(Me.pnlRight)
        Me.tpScopeSetting.Name = "tpScopeSetting"
        'pnlMiddle
        Me.pnlMiddle.Controls.Add(Me.tlpMiddle)
        resources.ApplyResources(Me.pnlMiddle, "pnlMiddle")
        Me.pnlMiddle.Name = "pnlMiddle"
        'tlpMiddle
        resources.ApplyResources(Me.tlpMiddle, "tlpMiddle")
        Me.tlpMiddle.Controls.Add(Me.txtTriggerLevel2, 5, 4)
        Me.tlpMiddle.Controls.Add(Me.txtTriggerLevel1, 5, 3)
        Me.tlpMiddle.Controls.Add(Me.cbbTriggerChannel, 5, 1)
        Me.tlpMiddle.Controls.Add(Me.tbPreTrigger, 5, 2)
        Me.tlpMiddle.Controls.Add(Me.cbbTriggerType, 5, 0)
        Me.tlpMiddle.Controls.Add(Me.lblTriggerLevel2, 4, 4)
        Me.tlpMiddle.Controls.Add(Me.lblTriggerChannel, 4, 1)
        Me.tlpMiddle.Controls.Add(Me.lblTriggerLevel1, 4, 3)
        Me.tlpMiddle.Controls.Add(Me.lblTriggerType, 4, 0)
        Me.tlpMiddle.Controls.Add(Me.cbbCh8, 3, 4)
        Me.tlpMiddle.Controls.Add(Me.lblPreTrigger, 4, 2)
        Me.tlpMiddle.Controls.Add(Me.cbbCh7, 3, 3)
        Me.tlpMiddle.Controls.Add(Me.cbbCh6, 3, 2)
        Me.tlpMiddle.Controls.Add(Me.cbbCh5, 3, 1)
        Me.tlpMiddle.Controls.Add(Me.cbbCh1, 1, 1)
        Me.tlpMiddle.Controls.Add(Me.lblChSource2, 3, 0)
        Me.tlpMiddle.Controls.Add(Me.lblChHeader2, 2, 0)
        Me.tlpMiddle.Controls.Add(Me.lblChSource1, 1, 0)
        Me.tlpMiddle.Controls.Add(Me.lblChHeader1, 0, 0)
        Me.tlpMiddle.Controls.Add(Me.lblCh1, 0, 1)
        Me.tlpMiddle.Controls.Add(Me.lblCh2, 0, 2)
        Me.tlpMiddle.Controls.Add(Me.lblCh3, 0, 3)
        Me.tlpMiddle.Controls.Add(Me.lblCh4, 0, 4)
        Me.tlpMiddle.Controls.Add(Me.lblCh5, 2, 1)
        Me.tlpMiddle.Controls.Add(Me.lblCh6, 2, 2)
        Me.tlpMiddle.Controls.Add(Me.lblCh7, 2, 3)
        Me.tlpMiddle.Controls.Add(Me.lblCh8, 2, 4)
        Me.tlpMiddle.Controls.Add(Me.cbbCh2, 1, 2)
        Me.tlpMiddle.Controls.Add(Me.cbbCh3, 1, 3)
        Me.tlpMiddle.Controls.Add(Me.cbbCh4, 1, 4)
        Me.tlpMiddle.ForeColor = System.Drawing.Color.White
        Me.tlpMiddle.Name = "tlpMiddle"
        'txtTriggerLevel2
        resources.ApplyResources(Me.txtTriggerLevel2, "txtTriggerLevel2")
        Me.txtTriggerLevel2.Name = "txtTriggerLevel2"
        'txtTriggerLevel1
        resources.ApplyResources(Me.txtTriggerLevel1, "txtTriggerLevel1")
        Me.txtTriggerLevel1.Name = "txtTriggerLevel1"
        'cbbTriggerChannel
        resources.ApplyResources(Me.cbbTriggerChannel, "cbbTriggerChannel")
        Me.cbbTriggerChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbTriggerChannel.FormattingEnabled = True
        Me.cbbTriggerChannel.Name = "cbbTriggerChannel"
        'tbPreTrigger
        resources.ApplyResources(Me.tbPreTrigger, "tbPreTrigger")
        Me.tbPreTrigger.Maximum = 100
        Me.tbPreTrigger.Name = "tbPreTrigger"
        Me.tbPreTrigger.TickFrequency = 10
        Me.tbPreTrigger.Value = 10
        'cbbTriggerType
        resources.ApplyResources(Me.cbbTriggerType, "cbbTriggerType")
        Me.cbbTriggerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbTriggerType.FormattingEnabled = True
        Me.cbbTriggerType.Items.AddRange(New Object() {resources.GetString("cbbTriggerType.Items"), resources.GetString("cbbTriggerType.Items1"), resources.GetString("cbbTriggerType.Items2"), resources.GetString("cbbTriggerType.Items3"), resources.GetString("cbbTriggerType.Items4"), resources.GetString("cbbTriggerType.Items5"), resources.GetString("cbbTriggerType.Items6")})
        Me.cbbTriggerType.Name = "cbbTriggerType"
        'lblTriggerLevel2
        resources.ApplyResources(Me.lblTriggerLevel2, "lblTriggerLevel2")
        Me.lblTriggerLevel2.Name = "lblTriggerLevel2"
        'lblTriggerChannel
        resources.ApplyResources(Me.lblTriggerChannel, "lblTriggerChannel")
        Me.lblTriggerChannel.Name = "lblTriggerChannel"
        'lblTriggerLevel1
        resources.ApplyResources(Me.lblTriggerLevel1, "lblTriggerLevel1")
        Me.lblTriggerLevel1.Name = "lblTriggerLevel1"
        'lblTriggerType
        resources.ApplyResources(Me.lblTriggerType, "lblTriggerType")
        Me.lblTriggerType.Name = "lblTriggerType"
        'cbbCh8
        resources.ApplyResources(Me.cbbCh8, "cbbCh8")
        Me.cbbCh8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh8.FormattingEnabled = True
        Me.cbbCh8.Name = "cbbCh8"
        Me.cbbCh8.Tag = "7"
        'lblPreTrigger
        resources.ApplyResources(Me.lblPreTrigger, "lblPreTrigger")
        Me.lblPreTrigger.Name = "lblPreTrigger"
        'cbbCh7
        resources.ApplyResources(Me.cbbCh7, "cbbCh7")
        Me.cbbCh7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh7.FormattingEnabled = True
        Me.cbbCh7.Name = "cbbCh7"
        Me.cbbCh7.Tag = "6"
        'cbbCh6
        resources.ApplyResources(Me.cbbCh6, "cbbCh6")
        Me.cbbCh6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh6.FormattingEnabled = True
        Me.cbbCh6.Name = "cbbCh6"
        Me.cbbCh6.Tag = "5"
        'cbbCh5
        resources.ApplyResources(Me.cbbCh5, "cbbCh5")
        Me.cbbCh5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh5.FormattingEnabled = True
        Me.cbbCh5.Name = "cbbCh5"
        Me.cbbCh5.Tag = "4"
        'cbbCh1
        resources.ApplyResources(Me.cbbCh1, "cbbCh1")
        Me.cbbCh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh1.FormattingEnabled = True
        Me.cbbCh1.Name = "cbbCh1"
        Me.cbbCh1.Tag = "0"
        'lblChSource2
        resources.ApplyResources(Me.lblChSource2, "lblChSource2")
        Me.lblChSource2.Name = "lblChSource2"
        'lblChHeader2
        resources.ApplyResources(Me.lblChHeader2, "lblChHeader2")
        Me.lblChHeader2.Name = "lblChHeader2"
        'lblChSource1
        resources.ApplyResources(Me.lblChSource1, "lblChSource1")
        Me.lblChSource1.Name = "lblChSource1"
        'lblChHeader1
        resources.ApplyResources(Me.lblChHeader1, "lblChHeader1")
        Me.lblChHeader1.Name = "lblChHeader1"
        'lblCh1
        resources.ApplyResources(Me.lblCh1, "lblCh1")
        Me.lblCh1.Name = "lblCh1"
        'lblCh2
        resources.ApplyResources(Me.lblCh2, "lblCh2")
        Me.lblCh2.Name = "lblCh2"
        'lblCh3
        resources.ApplyResources(Me.lblCh3, "lblCh3")
        Me.lblCh3.Name = "lblCh3"
        'lblCh4
        resources.ApplyResources(Me.lblCh4, "lblCh4")
        Me.lblCh4.Name = "lblCh4"
        'lblCh5
        resources.ApplyResources(Me.lblCh5, "lblCh5")
        Me.lblCh5.Name = "lblCh5"
        'lblCh6
        resources.ApplyResources(Me.lblCh6, "lblCh6")
        Me.lblCh6.Name = "lblCh6"
        'lblCh7
        resources.ApplyResources(Me.lblCh7, "lblCh7")
        Me.lblCh7.Name = "lblCh7"
        'lblCh8
        resources.ApplyResources(Me.lblCh8, "lblCh8")
        Me.lblCh8.Name = "lblCh8"
        'cbbCh2
        resources.ApplyResources(Me.cbbCh2, "cbbCh2")
        Me.cbbCh2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh2.FormattingEnabled = True
        Me.cbbCh2.Name = "cbbCh2"
        Me.cbbCh2.Tag = "1"
        'cbbCh3
        resources.ApplyResources(Me.cbbCh3, "cbbCh3")
        Me.cbbCh3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh3.FormattingEnabled = True
        Me.cbbCh3.Name = "cbbCh3"
        Me.cbbCh3.Tag = "2"
        'cbbCh4
        resources.ApplyResources(Me.cbbCh4, "cbbCh4")
        Me.cbbCh4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh4.FormattingEnabled = True
        Me.cbbCh4.Name = "cbbCh4"
        Me.cbbCh4.Tag = "3"
        'pnlLeft
        resources.ApplyResources(Me.pnlLeft, "pnlLeft")
        Me.pnlLeft.Controls.Add(Me.btnStartRecord)
        Me.pnlLeft.Controls.Add(Me.btnStopRecord)
        Me.pnlLeft.Controls.Add(Me.chkAutoLog)
        Me.pnlLeft.Controls.Add(Me.tlpScope)
        Me.pnlLeft.Name = "pnlLeft"
        'btnStartRecord
        resources.ApplyResources(Me.btnStartRecord, "btnStartRecord")
        Me.btnStartRecord.Name = "btnStartRecord"
        Me.btnStartRecord.UseVisualStyleBackColor = True
        'btnStopRecord
        resources.ApplyResources(Me.btnStopRecord, "btnStopRecord")
        Me.btnStopRecord.Name = "btnStopRecord"
        Me.btnStopRecord.UseVisualStyleBackColor = True
        'chkAutoLog
        resources.ApplyResources(Me.chkAutoLog, "chkAutoLog")
        Me.chkAutoLog.Checked = True
        Me.chkAutoLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoLog.ForeColor = System.Drawing.Color.White
        Me.chkAutoLog.Name = "chkAutoLog"
        Me.chkAutoLog.UseVisualStyleBackColor = True
        'tlpScope
        resources.ApplyResources(Me.tlpScope, "tlpScope")
        Me.tlpScope.Controls.Add(Me.lblSampleRate, 0, 1)
        Me.tlpScope.Controls.Add(Me.lblSampleRateUnit, 2, 1)
        Me.tlpScope.Controls.Add(Me.lblScopeType, 0, 0)
        Me.tlpScope.Controls.Add(Me.cbbScopeType, 1, 0)
        Me.tlpScope.Controls.Add(Me.lblSampleCount, 0, 2)
        Me.tlpScope.Controls.Add(Me.cbbSampleRate, 1, 1)
        Me.tlpScope.Controls.Add(Me.cbbSampleCount, 1, 2)
        Me.tlpScope.Controls.Add(Me.lblSampleTime, 0, 3)
        Me.tlpScope.Controls.Add(Me.lblSampleTimeUnit, 2, 3)
        Me.tlpScope.Controls.Add(Me.lblSampleTimeValue, 1, 3)
        Me.tlpScope.ForeColor = System.Drawing.Color.White
        Me.tlpScope.Name = "tlpScope"
        'lblSampleRate
        resources.ApplyResources(Me.lblSampleRate, "lblSampleRate")
        Me.lblSampleRate.Name = "lblSampleRate"
        'lblSampleRateUnit
        resources.ApplyResources(Me.lblSampleRateUnit, "lblSampleRateUnit")
        Me.lblSampleRateUnit.Name = "lblSampleRateUnit"
        'lblScopeType
        resources.ApplyResources(Me.lblScopeType, "lblScopeType")
        Me.lblScopeType.Name = "lblScopeType"
        'cbbScopeType
        resources.ApplyResources(Me.cbbScopeType, "cbbScopeType")
        Me.cbbScopeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbScopeType.FormattingEnabled = True
        Me.cbbScopeType.Items.AddRange(New Object() {resources.GetString("cbbScopeType.Items"), resources.GetString("cbbScopeType.Items1"), resources.GetString("cbbScopeType.Items2")})
        Me.cbbScopeType.Name = "cbbScopeType"
        'lblSampleCount
        resources.ApplyResources(Me.lblSampleCount, "lblSampleCount")
        Me.lblSampleCount.Name = "lblSampleCount"
        'cbbSampleRate
        resources.ApplyResources(Me.cbbSampleRate, "cbbSampleRate")
        Me.cbbSampleRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSampleRate.FormattingEnabled = True
        Me.cbbSampleRate.Items.AddRange(New Object() {resources.GetString("cbbSampleRate.Items"), resources.GetString("cbbSampleRate.Items1"), resources.GetString("cbbSampleRate.Items2"), resources.GetString("cbbSampleRate.Items3"), resources.GetString("cbbSampleRate.Items4"), resources.GetString("cbbSampleRate.Items5"), resources.GetString("cbbSampleRate.Items6"), resources.GetString("cbbSampleRate.Items7"), resources.GetString("cbbSampleRate.Items8"), resources.GetString("cbbSampleRate.Items9"), resources.GetString("cbbSampleRate.Items10"), resources.GetString("cbbSampleRate.Items11"), resources.GetString("cbbSampleRate.Items12"), resources.GetString("cbbSampleRate.Items13")})
        Me.cbbSampleRate.Name = "cbbSampleRate"
        'cbbSampleCount
        resources.ApplyResources(Me.cbbSampleCount, "cbbSampleCount")
        Me.cbbSampleCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSampleCount.FormattingEnabled = True
        Me.cbbSampleCount.Name = "cbbSampleCount"
        'lblSampleTime
        resources.ApplyResources(Me.lblSampleTime, "lblSampleTime")
        Me.lblSampleTime.Name = "lblSampleTime"
        'lblSampleTimeUnit
        resources.ApplyResources(Me.lblSampleTimeUnit, "lblSampleTimeUnit")
        Me.lblSampleTimeUnit.Name = "lblSampleTimeUnit"
        'lblSampleTimeValue
        resources.ApplyResources(Me.lblSampleTimeValue, "lblSampleTimeValue")
        Me.lblSampleTimeValue.Name = "lblSampleTimeValue"
        'pnlRight
        resources.ApplyResources(Me.pnlRight, "pnlRight")
        Me.pnlRight.Controls.Add(Me.GroupBox1)
        Me.pnlRight.Name = "pnlRight"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.btnSaveToCustom)
        Me.GroupBox1.Controls.Add(Me.cbbPreSetting)
        Me.GroupBox1.Controls.Add(Me.btnDefault)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        'btnSaveToCustom
        Me.btnSaveToCustom.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnSaveToCustom, "btnSaveToCustom")
        Me.btnSaveToCustom.Name = "btnSaveToCustom"
        Me.btnSaveToCustom.UseVisualStyleBackColor = True
        'cbbPreSetting
        Me.cbbPreSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPreSetting.FormattingEnabled = True
        Me.cbbPreSetting.Items.AddRange(New Object() {resources.GetString("cbbPreSetting.Items"), resources.GetString("cbbPreSetting.Items1"), resources.GetString("cbbPreSetting.Items2")})
        resources.ApplyResources(Me.cbbPreSetting, "cbbPreSetting")
        Me.cbbPreSetting.Name = "cbbPreSetting"
        'btnDefault
        Me.btnDefault.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnDefault, "btnDefault")
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.UseVisualStyleBackColor = True
        'tpTrialRun
        Me.tpTrialRun.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpTrialRun.Controls.Add(Me.pnlMotor)
        resources.ApplyResources(Me.tpTrialRun, "tpTrialRun")
        Me.tpTrialRun.Name = "tpTrialRun"
        'pnlMotor
        Me.pnlMotor.Controls.Add(Me.gbPPRepeat)
        Me.pnlMotor.Controls.Add(Me.gbPPMoveRelative)
        Me.pnlMotor.Controls.Add(Me.tlpController)
        Me.pnlMotor.Controls.Add(Me.gbPPMoveAbsolute)
        Me.pnlMotor.Controls.Add(Me.tceControlPanel)
        resources.ApplyResources(Me.pnlMotor, "pnlMotor")
        Me.pnlMotor.Name = "pnlMotor"
        'gbPPRepeat
        Me.gbPPRepeat.Controls.Add(Me.txtPPDwellTime)
        Me.gbPPRepeat.Controls.Add(Me.btnPP_MoveStop)
        Me.gbPPRepeat.Controls.Add(Me.lblPPDwellTime)
        resources.ApplyResources(Me.gbPPRepeat, "gbPPRepeat")
        Me.gbPPRepeat.ForeColor = System.Drawing.Color.White
        Me.gbPPRepeat.Name = "gbPPRepeat"
        Me.gbPPRepeat.TabStop = False
        'txtPPDwellTime
        resources.ApplyResources(Me.txtPPDwellTime, "txtPPDwellTime")
        Me.txtPPDwellTime.Name = "txtPPDwellTime"
        'btnPP_MoveStop
        resources.ApplyResources(Me.btnPP_MoveStop, "btnPP_MoveStop")
        Me.btnPP_MoveStop.ForeColor = System.Drawing.Color.Black
        Me.btnPP_MoveStop.Name = "btnPP_MoveStop"
        Me.btnPP_MoveStop.UseVisualStyleBackColor = True
        'lblPPDwellTime
        resources.ApplyResources(Me.lblPPDwellTime, "lblPPDwellTime")
        Me.lblPPDwellTime.ForeColor = System.Drawing.Color.White
        Me.lblPPDwellTime.Name = "lblPPDwellTime"
        'gbPPMoveRelative
        Me.gbPPMoveRelative.Controls.Add(Me.btnPP_ReltMoveForward)
        Me.gbPPMoveRelative.Controls.Add(Me.btnPP_ReltMoveBackward)
        Me.gbPPMoveRelative.Controls.Add(Me.chkPPRelativeRepetitive)
        Me.gbPPMoveRelative.Controls.Add(Me.TableLayoutPanel2)
        Me.gbPPMoveRelative.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbPPMoveRelative, "gbPPMoveRelative")
        Me.gbPPMoveRelative.Name = "gbPPMoveRelative"
        Me.gbPPMoveRelative.TabStop = False
        'btnPP_ReltMoveForward
        resources.ApplyResources(Me.btnPP_ReltMoveForward, "btnPP_ReltMoveForward")
        Me.btnPP_ReltMoveForward.ForeColor = System.Drawing.Color.Black
        Me.btnPP_ReltMoveForward.Name = "btnPP_ReltMoveForward"
        Me.btnPP_ReltMoveForward.UseVisualStyleBackColor = True
        'btnPP_ReltMoveBackward
        resources.ApplyResources(Me.btnPP_ReltMoveBackward, "btnPP_ReltMoveBackward")
        Me.btnPP_ReltMoveBackward.ForeColor = System.Drawing.Color.Black
        Me.btnPP_ReltMoveBackward.Name = "btnPP_ReltMoveBackward"
        Me.btnPP_ReltMoveBackward.UseVisualStyleBackColor = True
        'chkPPRelativeRepetitive
        resources.ApplyResources(Me.chkPPRelativeRepetitive, "chkPPRelativeRepetitive")
        Me.chkPPRelativeRepetitive.Name = "chkPPRelativeRepetitive"
        Me.chkPPRelativeRepetitive.UseVisualStyleBackColor = True
        'TableLayoutPanel2
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblPPTP, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPPTargetPosition, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPPTPUnit, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        'lblPPTP
        resources.ApplyResources(Me.lblPPTP, "lblPPTP")
        Me.lblPPTP.Name = "lblPPTP"
        'txtPPTargetPosition
        resources.ApplyResources(Me.txtPPTargetPosition, "txtPPTargetPosition")
        Me.txtPPTargetPosition.Name = "txtPPTargetPosition"
        Me.txtPPTargetPosition.Tag = "PPTP"
        'lblPPTPUnit
        resources.ApplyResources(Me.lblPPTPUnit, "lblPPTPUnit")
        Me.lblPPTPUnit.Name = "lblPPTPUnit"
        'tlpController
        resources.ApplyResources(Me.tlpController, "tlpController")
        Me.tlpController.Controls.Add(Me.Panel2, 2, 0)
        Me.tlpController.Controls.Add(Me.lblControlMode, 0, 0)
        Me.tlpController.Controls.Add(Me.cbbControlMode, 1, 0)
        Me.tlpController.Controls.Add(Me.btnRun, 3, 0)
        Me.tlpController.Controls.Add(Me.btnReverse, 4, 0)
        Me.tlpController.ForeColor = System.Drawing.Color.Black
        Me.tlpController.Name = "tlpController"
        'Panel2
        Me.Panel2.Controls.Add(Me.btnMotorON)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        'btnMotorON
        resources.ApplyResources(Me.btnMotorON, "btnMotorON")
        Me.btnMotorON.Name = "btnMotorON"
        Me.btnMotorON.UseVisualStyleBackColor = True
        'lblControlMode
        resources.ApplyResources(Me.lblControlMode, "lblControlMode")
        Me.lblControlMode.ForeColor = System.Drawing.Color.White
        Me.lblControlMode.Name = "lblControlMode"
        'cbbControlMode
        resources.ApplyResources(Me.cbbControlMode, "cbbControlMode")
        Me.cbbControlMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbControlMode.FormattingEnabled = True
        Me.cbbControlMode.Items.AddRange(New Object() {resources.GetString("cbbControlMode.Items"), resources.GetString("cbbControlMode.Items1"), resources.GetString("cbbControlMode.Items2"), resources.GetString("cbbControlMode.Items3"), resources.GetString("cbbControlMode.Items4"), resources.GetString("cbbControlMode.Items5"), resources.GetString("cbbControlMode.Items6")})
        Me.cbbControlMode.Name = "cbbControlMode"
        'btnRun
        resources.ApplyResources(Me.btnRun, "btnRun")
        Me.btnRun.Name = "btnRun"
        Me.btnRun.UseVisualStyleBackColor = True
        'btnReverse
        resources.ApplyResources(Me.btnReverse, "btnReverse")
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.UseVisualStyleBackColor = True
        'gbPPMoveAbsolute
        Me.gbPPMoveAbsolute.Controls.Add(Me.chkPPAbsoluteRepetitive)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsMoveToPosB)
        Me.gbPPMoveAbsolute.Controls.Add(Me.TableLayoutPanel4)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsSetPosB)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsMoveToPosA)
        Me.gbPPMoveAbsolute.Controls.Add(Me.TableLayoutPanel3)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsSetPosA)
        Me.gbPPMoveAbsolute.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbPPMoveAbsolute, "gbPPMoveAbsolute")
        Me.gbPPMoveAbsolute.Name = "gbPPMoveAbsolute"
        Me.gbPPMoveAbsolute.TabStop = False
        'chkPPAbsoluteRepetitive
        resources.ApplyResources(Me.chkPPAbsoluteRepetitive, "chkPPAbsoluteRepetitive")
        Me.chkPPAbsoluteRepetitive.Name = "chkPPAbsoluteRepetitive"
        Me.chkPPAbsoluteRepetitive.UseVisualStyleBackColor = True
        'btnPP_AbsMoveToPosB
        resources.ApplyResources(Me.btnPP_AbsMoveToPosB, "btnPP_AbsMoveToPosB")
        Me.btnPP_AbsMoveToPosB.ForeColor = System.Drawing.Color.Black
        Me.btnPP_AbsMoveToPosB.Name = "btnPP_AbsMoveToPosB"
        Me.btnPP_AbsMoveToPosB.UseVisualStyleBackColor = True
        'TableLayoutPanel4
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblPP_AbsPosB, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPP_AbsPosB, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPP_AbsPosBUnit, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        'lblPP_AbsPosB
        resources.ApplyResources(Me.lblPP_AbsPosB, "lblPP_AbsPosB")
        Me.lblPP_AbsPosB.Name = "lblPP_AbsPosB"
        'txtPP_AbsPosB
        resources.ApplyResources(Me.txtPP_AbsPosB, "txtPP_AbsPosB")
        Me.txtPP_AbsPosB.Name = "txtPP_AbsPosB"
        Me.txtPP_AbsPosB.Tag = "PPTP"
        'lblPP_AbsPosBUnit
        resources.ApplyResources(Me.lblPP_AbsPosBUnit, "lblPP_AbsPosBUnit")
        Me.lblPP_AbsPosBUnit.Name = "lblPP_AbsPosBUnit"
        'btnPP_AbsSetPosB
        resources.ApplyResources(Me.btnPP_AbsSetPosB, "btnPP_AbsSetPosB")
        Me.btnPP_AbsSetPosB.ForeColor = System.Drawing.Color.Black
        Me.btnPP_AbsSetPosB.Name = "btnPP_AbsSetPosB"
        Me.btnPP_AbsSetPosB.UseVisualStyleBackColor = True
        'btnPP_AbsMoveToPosA
        resources.ApplyResources(Me.btnPP_AbsMoveToPosA, "btnPP_AbsMoveToPosA")
        Me.btnPP_AbsMoveToPosA.ForeColor = System.Drawing.Color.Black
        Me.btnPP_AbsMoveToPosA.Name = "btnPP_AbsMoveToPosA"
        Me.btnPP_AbsMoveToPosA.UseVisualStyleBackColor = True
        'TableLayoutPanel3
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblPP_AbsPosA, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPP_AbsPosA, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPP_AbsPosAUnit, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        'lblPP_AbsPosA
        resources.ApplyResources(Me.lblPP_AbsPosA, "lblPP_AbsPosA")
        Me.lblPP_AbsPosA.Name = "lblPP_AbsPosA"
        'txtPP_AbsPosA
        resources.ApplyResources(Me.txtPP_AbsPosA, "txtPP_AbsPosA")
        Me.txtPP_AbsPosA.Name = "txtPP_AbsPosA"
        Me.txtPP_AbsPosA.Tag = "PPTP"
        'lblPP_AbsPosAUnit
        resources.ApplyResources(Me.lblPP_AbsPosAUnit, "lblPP_AbsPosAUnit")
        Me.lblPP_AbsPosAUnit.Name = "lblPP_AbsPosAUnit"
        'btnPP_AbsSetPosA
        resources.ApplyResources(Me.btnPP_AbsSetPosA, "btnPP_AbsSetPosA")
        Me.btnPP_AbsSetPosA.ForeColor = System.Drawing.Color.Black
        Me.btnPP_AbsSetPosA.Name = "btnPP_AbsSetPosA"
        Me.btnPP_AbsSetPosA.UseVisualStyleBackColor = True
        'tceControlPanel
        Me.tceControlPanel.ArrowColor = System.Drawing.Color.DimGray
        Me.tceControlPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tceControlPanel.BaseColor = System.Drawing.Color.LightGray
        Me.tceControlPanel.BorderColor = System.Drawing.Color.DarkGray
        Me.tceControlPanel.Controls.Add(Me.tpDirectPosition)
        Me.tceControlPanel.Controls.Add(Me.tpDirectVelocity)
        Me.tceControlPanel.Controls.Add(Me.tpDirectCurrent)
        Me.tceControlPanel.Controls.Add(Me.tpProfilePosition)
        Me.tceControlPanel.Controls.Add(Me.tpProfileVelocity)
        Me.tceControlPanel.Controls.Add(Me.tpProfileCurrent)
        Me.tceControlPanel.Controls.Add(Me.tpDriveDisable)
        resources.ApplyResources(Me.tceControlPanel, "tceControlPanel")
        Me.tceControlPanel.Name = "tceControlPanel"
        Me.tceControlPanel.SelectedIndex = 0
        'tpDirectPosition
        Me.tpDirectPosition.Controls.Add(Me.tlpDP)
        resources.ApplyResources(Me.tpDirectPosition, "tpDirectPosition")
        Me.tpDirectPosition.Name = "tpDirectPosition"
        'tlpDP
        resources.ApplyResources(Me.tlpDP, "tlpDP")
        Me.tlpDP.Controls.Add(Me.lblDPTP, 0, 0)
        Me.tlpDP.Controls.Add(Me.txtDPTP, 1, 0)
        Me.tlpDP.Controls.Add(Me.lblDPTPUnit, 2, 0)
        Me.tlpDP.ForeColor = System.Drawing.Color.White
        Me.tlpDP.Name = "tlpDP"
        'lblDPTP
        resources.ApplyResources(Me.lblDPTP, "lblDPTP")
        Me.lblDPTP.Name = "lblDPTP"
        'txtDPTP
        resources.ApplyResources(Me.txtDPTP, "txtDPTP")
        Me.txtDPTP.Name = "txtDPTP"
        Me.txtDPTP.Tag = "DPTP"
        'lblDPTPUnit
        resources.ApplyResources(Me.lblDPTPUnit, "lblDPTPUnit")
        Me.lblDPTPUnit.Name = "lblDPTPUnit"
        'tpDirectVelocity
        Me.tpDirectVelocity.Controls.Add(Me.tlpDV)
        resources.ApplyResources(Me.tpDirectVelocity, "tpDirectVelocity")
        Me.tpDirectVelocity.Name = "tpDirectVelocity"
        'tlpDV
        resources.ApplyResources(Me.tlpDV, "tlpDV")
        Me.tlpDV.Controls.Add(Me.lblDVTV, 0, 0)
        Me.tlpDV.Controls.Add(Me.txtDVTV, 1, 0)
        Me.tlpDV.Controls.Add(Me.lblDVTVUnit, 2, 0)
        Me.tlpDV.ForeColor = System.Drawing.Color.White
        Me.tlpDV.Name = "tlpDV"
        'lblDVTV
        resources.ApplyResources(Me.lblDVTV, "lblDVTV")
        Me.lblDVTV.Name = "lblDVTV"
        'txtDVTV
        resources.ApplyResources(Me.txtDVTV, "txtDVTV")
        Me.txtDVTV.Name = "txtDVTV"
        Me.txtDVTV.Tag = "DVTV"
        'lblDVTVUnit
        resources.ApplyResources(Me.lblDVTVUnit, "lblDVTVUnit")
        Me.lblDVTVUnit.Name = "lblDVTVUnit"
        'tpDirectCurrent
        Me.tpDirectCurrent.Controls.Add(Me.tlpDC)
        resources.ApplyResources(Me.tpDirectCurrent, "tpDirectCurrent")
        Me.tpDirectCurrent.Name = "tpDirectCurrent"
        'tlpDC
        resources.ApplyResources(Me.tlpDC, "tlpDC")
        Me.tlpDC.Controls.Add(Me.lblDCTC, 0, 0)
        Me.tlpDC.Controls.Add(Me.txtDCTC, 1, 0)
        Me.tlpDC.Controls.Add(Me.lblDCTCUnit, 2, 0)
        Me.tlpDC.Controls.Add(Me.lblIdRefSoft, 3, 0)
        Me.tlpDC.Controls.Add(Me.lblIdRefSoftUnit, 5, 0)
        Me.tlpDC.Controls.Add(Me.txtIdRefSoft, 4, 0)
        Me.tlpDC.ForeColor = System.Drawing.Color.White
        Me.tlpDC.Name = "tlpDC"
        'lblDCTC
        resources.ApplyResources(Me.lblDCTC, "lblDCTC")
        Me.lblDCTC.Name = "lblDCTC"
        'txtDCTC
        resources.ApplyResources(Me.txtDCTC, "txtDCTC")
        Me.txtDCTC.Name = "txtDCTC"
        Me.txtDCTC.Tag = "DCTC"
        'lblDCTCUnit
        resources.ApplyResources(Me.lblDCTCUnit, "lblDCTCUnit")
        Me.lblDCTCUnit.Name = "lblDCTCUnit"
        'lblIdRefSoft
        resources.ApplyResources(Me.lblIdRefSoft, "lblIdRefSoft")
        Me.lblIdRefSoft.Name = "lblIdRefSoft"
        'lblIdRefSoftUnit
        resources.ApplyResources(Me.lblIdRefSoftUnit, "lblIdRefSoftUnit")
        Me.lblIdRefSoftUnit.Name = "lblIdRefSoftUnit"
        'txtIdRefSoft
        resources.ApplyResources(Me.txtIdRefSoft, "txtIdRefSoft")
        Me.txtIdRefSoft.Name = "txtIdRefSoft"
        'tpProfilePosition
        Me.tpProfilePosition.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpProfilePosition.Controls.Add(Me.TableLayoutPanel6)
        Me.tpProfilePosition.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.tpProfilePosition, "tpProfilePosition")
        Me.tpProfilePosition.Name = "tpProfilePosition"
        'TableLayoutPanel6
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPDecelerationUnit, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPVelocity, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPDeceleration, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPAcceleration, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtPPDeceleration, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPVelocityUnit, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPPAccelerationUnit, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtPPVelocity, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtPPAcceleration, 1, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        'lblPPDecelerationUnit
        resources.ApplyResources(Me.lblPPDecelerationUnit, "lblPPDecelerationUnit")
        Me.lblPPDecelerationUnit.ForeColor = System.Drawing.Color.White
        Me.lblPPDecelerationUnit.Name = "lblPPDecelerationUnit"
        'lblPPVelocity
        resources.ApplyResources(Me.lblPPVelocity, "lblPPVelocity")
        Me.lblPPVelocity.ForeColor = System.Drawing.Color.White
        Me.lblPPVelocity.Name = "lblPPVelocity"
        'lblPPDeceleration
        resources.ApplyResources(Me.lblPPDeceleration, "lblPPDeceleration")
        Me.lblPPDeceleration.ForeColor = System.Drawing.Color.White
        Me.lblPPDeceleration.Name = "lblPPDeceleration"
        'lblPPAcceleration
        resources.ApplyResources(Me.lblPPAcceleration, "lblPPAcceleration")
        Me.lblPPAcceleration.ForeColor = System.Drawing.Color.White
        Me.lblPPAcceleration.Name = "lblPPAcceleration"
        'txtPPDeceleration
        resources.ApplyResources(Me.txtPPDeceleration, "txtPPDeceleration")
        Me.txtPPDeceleration.Name = "txtPPDeceleration"
        'lblPPVelocityUnit
        resources.ApplyResources(Me.lblPPVelocityUnit, "lblPPVelocityUnit")
        Me.lblPPVelocityUnit.ForeColor = System.Drawing.Color.White
        Me.lblPPVelocityUnit.Name = "lblPPVelocityUnit"
        'lblPPAccelerationUnit
        resources.ApplyResources(Me.lblPPAccelerationUnit, "lblPPAccelerationUnit")
        Me.lblPPAccelerationUnit.ForeColor = System.Drawing.Color.White
        Me.lblPPAccelerationUnit.Name = "lblPPAccelerationUnit"
        'txtPPVelocity
        resources.ApplyResources(Me.txtPPVelocity, "txtPPVelocity")
        Me.txtPPVelocity.Name = "txtPPVelocity"
        'txtPPAcceleration
        resources.ApplyResources(Me.txtPPAcceleration, "txtPPAcceleration")
        Me.txtPPAcceleration.Name = "txtPPAcceleration"
        'TableLayoutPanel5
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.lblSCurveSmplTimeUnit, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblSCurveSmplTime, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtSCurveSmplTime, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        'lblSCurveSmplTimeUnit
        resources.ApplyResources(Me.lblSCurveSmplTimeUnit, "lblSCurveSmplTimeUnit")
        Me.lblSCurveSmplTimeUnit.ForeColor = System.Drawing.Color.White
        Me.lblSCurveSmplTimeUnit.Name = "lblSCurveSmplTimeUnit"
        'lblSCurveSmplTime
        resources.ApplyResources(Me.lblSCurveSmplTime, "lblSCurveSmplTime")
        Me.lblSCurveSmplTime.ForeColor = System.Drawing.Color.White
        Me.lblSCurveSmplTime.Name = "lblSCurveSmplTime"
        'txtSCurveSmplTime
        resources.ApplyResources(Me.txtSCurveSmplTime, "txtSCurveSmplTime")
        Me.txtSCurveSmplTime.Name = "txtSCurveSmplTime"
        'tpProfileVelocity
        Me.tpProfileVelocity.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpProfileVelocity.Controls.Add(Me.tlpPVLayout)
        resources.ApplyResources(Me.tpProfileVelocity, "tpProfileVelocity")
        Me.tpProfileVelocity.Name = "tpProfileVelocity"
        'tlpPVLayout
        resources.ApplyResources(Me.tlpPVLayout, "tlpPVLayout")
        Me.tlpPVLayout.Controls.Add(Me.lblPVDecelerationUnit, 5, 1)
        Me.tlpPVLayout.Controls.Add(Me.lblPVVelocityUnit, 5, 0)
        Me.tlpPVLayout.Controls.Add(Me.lblPVAcceleration, 0, 1)
        Me.tlpPVLayout.Controls.Add(Me.lblPVDeceleration, 3, 1)
        Me.tlpPVLayout.Controls.Add(Me.lblPVTVUnit, 2, 0)
        Me.tlpPVLayout.Controls.Add(Me.lblPVVelocity, 3, 0)
        Me.tlpPVLayout.Controls.Add(Me.lblPVAccelerationUnit, 2, 1)
        Me.tlpPVLayout.Controls.Add(Me.txtTargetVelocity, 1, 0)
        Me.tlpPVLayout.Controls.Add(Me.txtPVDeceleration, 4, 1)
        Me.tlpPVLayout.Controls.Add(Me.lblTargetVelocity, 0, 0)
        Me.tlpPVLayout.Controls.Add(Me.txtPVAcceleration, 1, 1)
        Me.tlpPVLayout.Controls.Add(Me.txtPVVelocity, 4, 0)
        Me.tlpPVLayout.ForeColor = System.Drawing.Color.White
        Me.tlpPVLayout.Name = "tlpPVLayout"
        'lblPVDecelerationUnit
        resources.ApplyResources(Me.lblPVDecelerationUnit, "lblPVDecelerationUnit")
        Me.lblPVDecelerationUnit.Name = "lblPVDecelerationUnit"
        'lblPVVelocityUnit
        resources.ApplyResources(Me.lblPVVelocityUnit, "lblPVVelocityUnit")
        Me.lblPVVelocityUnit.Name = "lblPVVelocityUnit"
        'lblPVAcceleration
        resources.ApplyResources(Me.lblPVAcceleration, "lblPVAcceleration")
        Me.lblPVAcceleration.Name = "lblPVAcceleration"
        'lblPVDeceleration
        resources.ApplyResources(Me.lblPVDeceleration, "lblPVDeceleration")
        Me.lblPVDeceleration.Name = "lblPVDeceleration"
        'lblPVTVUnit
        resources.ApplyResources(Me.lblPVTVUnit, "lblPVTVUnit")
        Me.lblPVTVUnit.Name = "lblPVTVUnit"
        'lblPVVelocity
        resources.ApplyResources(Me.lblPVVelocity, "lblPVVelocity")
        Me.lblPVVelocity.Name = "lblPVVelocity"
        'lblPVAccelerationUnit
        resources.ApplyResources(Me.lblPVAccelerationUnit, "lblPVAccelerationUnit")
        Me.lblPVAccelerationUnit.Name = "lblPVAccelerationUnit"
        'txtTargetVelocity
        resources.ApplyResources(Me.txtTargetVelocity, "txtTargetVelocity")
        Me.txtTargetVelocity.Name = "txtTargetVelocity"
        Me.txtTargetVelocity.Tag = "PVTV"
        'txtPVDeceleration
        resources.ApplyResources(Me.txtPVDeceleration, "txtPVDeceleration")
        Me.txtPVDeceleration.Name = "txtPVDeceleration"
        'lblTargetVelocity
        resources.ApplyResources(Me.lblTargetVelocity, "lblTargetVelocity")
        Me.lblTargetVelocity.Name = "lblTargetVelocity"
        'txtPVAcceleration
        resources.ApplyResources(Me.txtPVAcceleration, "txtPVAcceleration")
        Me.txtPVAcceleration.Name = "txtPVAcceleration"
        'txtPVVelocity
        resources.ApplyResources(Me.txtPVVelocity, "txtPVVelocity")
        Me.txtPVVelocity.Name = "txtPVVelocity"
        'tpProfileCurrent
        Me.tpProfileCurrent.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpProfileCurrent.Controls.Add(Me.tlpPCLayout)
        resources.ApplyResources(Me.tpProfileCurrent, "tpProfileCurrent")
        Me.tpProfileCurrent.Name = "tpProfileCurrent"
        'tlpPCLayout
        resources.ApplyResources(Me.tlpPCLayout, "tlpPCLayout")
        Me.tlpPCLayout.Controls.Add(Me.lblCurrentSlopeUnit, 5, 0)
        Me.tlpPCLayout.Controls.Add(Me.lblTargetCurrentUnit, 2, 0)
        Me.tlpPCLayout.Controls.Add(Me.lblCurrentSlope, 3, 0)
        Me.tlpPCLayout.Controls.Add(Me.txtTargetCurrent, 1, 0)
        Me.tlpPCLayout.Controls.Add(Me.txtCurrentSlope, 4, 0)
        Me.tlpPCLayout.Controls.Add(Me.lblTargetCurrent, 0, 0)
        Me.tlpPCLayout.ForeColor = System.Drawing.Color.White
        Me.tlpPCLayout.Name = "tlpPCLayout"
        'lblCurrentSlopeUnit
        resources.ApplyResources(Me.lblCurrentSlopeUnit, "lblCurrentSlopeUnit")
        Me.lblCurrentSlopeUnit.Name = "lblCurrentSlopeUnit"
        'lblTargetCurrentUnit
        resources.ApplyResources(Me.lblTargetCurrentUnit, "lblTargetCurrentUnit")
        Me.lblTargetCurrentUnit.Name = "lblTargetCurrentUnit"
        'lblCurrentSlope
        resources.ApplyResources(Me.lblCurrentSlope, "lblCurrentSlope")
        Me.lblCurrentSlope.Name = "lblCurrentSlope"
        'txtTargetCurrent
        resources.ApplyResources(Me.txtTargetCurrent, "txtTargetCurrent")
        Me.txtTargetCurrent.Name = "txtTargetCurrent"
        Me.txtTargetCurrent.Tag = "PCTC"
        'txtCurrentSlope
        resources.ApplyResources(Me.txtCurrentSlope, "txtCurrentSlope")
        Me.txtCurrentSlope.Name = "txtCurrentSlope"
        'lblTargetCurrent
        resources.ApplyResources(Me.lblTargetCurrent, "lblTargetCurrent")
        Me.lblTargetCurrent.Name = "lblTargetCurrent"
        'tpDriveDisable
        Me.tpDriveDisable.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tpDriveDisable, "tpDriveDisable")
        Me.tpDriveDisable.Name = "tpDriveDisable"
        'tpGain
        Me.tpGain.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpGain.ContextMenuStrip = Me.ContextMenuStrip1
        Me.tpGain.Controls.Add(Me.TableLayoutPanel1)
        Me.tpGain.Controls.Add(Me.rb3rd)
        Me.tpGain.Controls.Add(Me.rb2nd)
        Me.tpGain.Controls.Add(Me.rb1st)
        Me.tpGain.Controls.Add(Me.tlpGainPosition)
        Me.tpGain.Controls.Add(Me.tlpGainVelocity)
        Me.tpGain.Controls.Add(Me.tlpCurVel)
        resources.ApplyResources(Me.tpGain, "tpGain")
        Me.tpGain.Name = "tpGain"
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Copyto1, Me.Copyto2, Me.Copyto3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        'Copyto1
        Me.Copyto1.Name = "Copyto1"
        resources.ApplyResources(Me.Copyto1, "Copyto1")
        Me.Copyto1.Tag = "0"
        'Copyto2
        Me.Copyto2.Name = "Copyto2"
        resources.ApplyResources(Me.Copyto2, "Copyto2")
        Me.Copyto2.Tag = "1"
        'Copyto3
        Me.Copyto3.Name = "Copyto3"
        resources.ApplyResources(Me.Copyto3, "Copyto3")
        Me.Copyto3.Tag = "2"
        'TableLayoutPanel1
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtV0, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtI0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblzI1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtV1, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtI1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtI2, 5, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        'txtV0
        resources.ApplyResources(Me.txtV0, "txtV0")
        Me.txtV0.Name = "txtV0"
        Me.txtV0.Tag = "3"
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        'txtI0
        resources.ApplyResources(Me.txtI0, "txtI0")
        Me.txtI0.Name = "txtI0"
        Me.txtI0.Tag = "0"
        'lblzI1
        resources.ApplyResources(Me.lblzI1, "lblzI1")
        Me.lblzI1.Name = "lblzI1"
        'txtV1
        resources.ApplyResources(Me.txtV1, "txtV1")
        Me.txtV1.Name = "txtV1"
        Me.txtV1.Tag = "4"
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        'txtI1
        resources.ApplyResources(Me.txtI1, "txtI1")
        Me.txtI1.Name = "txtI1"
        Me.txtI1.Tag = "1"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        'txtI2
        resources.ApplyResources(Me.txtI2, "txtI2")
        Me.txtI2.Name = "txtI2"
        Me.txtI2.Tag = "2"
        'rb3rd
        resources.ApplyResources(Me.rb3rd, "rb3rd")
        Me.rb3rd.ForeColor = System.Drawing.Color.White
        Me.rb3rd.Name = "rb3rd"
        Me.rb3rd.Tag = "2"
        Me.rb3rd.UseVisualStyleBackColor = True
        'rb2nd
        resources.ApplyResources(Me.rb2nd, "rb2nd")
        Me.rb2nd.ForeColor = System.Drawing.Color.White
        Me.rb2nd.Name = "rb2nd"
        Me.rb2nd.Tag = "1"
        Me.rb2nd.UseVisualStyleBackColor = True
        'rb1st
        resources.ApplyResources(Me.rb1st, "rb1st")
        Me.rb1st.ForeColor = System.Drawing.Color.White
        Me.rb1st.Name = "rb1st"
        Me.rb1st.Tag = "0"
        Me.rb1st.UseVisualStyleBackColor = True
        'tlpGainPosition
        resources.ApplyResources(Me.tlpGainPosition, "tlpGainPosition")
        Me.tlpGainPosition.Controls.Add(Me.txtPosIKd, 9, 0)
        Me.tlpGainPosition.Controls.Add(Me.lblPosIKd, 8, 0)
        Me.tlpGainPosition.Controls.Add(Me.txtPosIKi, 7, 0)
        Me.tlpGainPosition.Controls.Add(Me.lblPosIKi, 6, 0)
        Me.tlpGainPosition.Controls.Add(Me.txtPosIKp, 5, 0)
        Me.tlpGainPosition.Controls.Add(Me.lblPosIKp, 4, 0)
        Me.tlpGainPosition.Controls.Add(Me.txtPosKi, 3, 0)
        Me.tlpGainPosition.Controls.Add(Me.txtPosKp, 1, 0)
        Me.tlpGainPosition.Controls.Add(Me.lblPosKp, 0, 0)
        Me.tlpGainPosition.Controls.Add(Me.lblPosKi, 2, 0)
        Me.tlpGainPosition.ForeColor = System.Drawing.Color.White
        Me.tlpGainPosition.Name = "tlpGainPosition"
        'txtPosIKd
        resources.ApplyResources(Me.txtPosIKd, "txtPosIKd")
        Me.txtPosIKd.Name = "txtPosIKd"
        Me.txtPosIKd.Tag = "4"
        'lblPosIKd
        resources.ApplyResources(Me.lblPosIKd, "lblPosIKd")
        Me.lblPosIKd.Name = "lblPosIKd"
        'txtPosIKi
        resources.ApplyResources(Me.txtPosIKi, "txtPosIKi")
        Me.txtPosIKi.Name = "txtPosIKi"
        Me.txtPosIKi.Tag = "3"
        'lblPosIKi
        resources.ApplyResources(Me.lblPosIKi, "lblPosIKi")
        Me.lblPosIKi.Name = "lblPosIKi"
        'txtPosIKp
        resources.ApplyResources(Me.txtPosIKp, "txtPosIKp")
        Me.txtPosIKp.Name = "txtPosIKp"
        Me.txtPosIKp.Tag = "2"
        'lblPosIKp
        resources.ApplyResources(Me.lblPosIKp, "lblPosIKp")
        Me.lblPosIKp.Name = "lblPosIKp"
        'txtPosKi
        resources.ApplyResources(Me.txtPosKi, "txtPosKi")
        Me.txtPosKi.Name = "txtPosKi"
        Me.txtPosKi.Tag = "1"
        'txtPosKp
        resources.ApplyResources(Me.txtPosKp, "txtPosKp")
        Me.txtPosKp.Name = "txtPosKp"
        Me.txtPosKp.Tag = "0"
        'lblPosKp
        resources.ApplyResources(Me.lblPosKp, "lblPosKp")
        Me.lblPosKp.Name = "lblPosKp"
        'lblPosKi
        resources.ApplyResources(Me.lblPosKi, "lblPosKi")
        Me.lblPosKi.Name = "lblPosKi"
        'tlpGainVelocity
        resources.ApplyResources(Me.tlpGainVelocity, "tlpGainVelocity")
        Me.tlpGainVelocity.Controls.Add(Me.txtVelKp, 1, 0)
        Me.tlpGainVelocity.Controls.Add(Me.lblVelKp, 0, 0)
        Me.tlpGainVelocity.Controls.Add(Me.lblVelKi, 2, 0)
        Me.tlpGainVelocity.Controls.Add(Me.txtVelKi, 3, 0)
        Me.tlpGainVelocity.ForeColor = System.Drawing.Color.White
        Me.tlpGainVelocity.Name = "tlpGainVelocity"
        'txtVelKp
        resources.ApplyResources(Me.txtVelKp, "txtVelKp")
        Me.txtVelKp.Name = "txtVelKp"
        Me.txtVelKp.Tag = "5"
        'lblVelKp
        resources.ApplyResources(Me.lblVelKp, "lblVelKp")
        Me.lblVelKp.Name = "lblVelKp"
        'lblVelKi
        resources.ApplyResources(Me.lblVelKi, "lblVelKi")
        Me.lblVelKi.Name = "lblVelKi"
        'txtVelKi
        resources.ApplyResources(Me.txtVelKi, "txtVelKi")
        Me.txtVelKi.Name = "txtVelKi"
        Me.txtVelKi.Tag = "6"
        'tlpCurVel
        resources.ApplyResources(Me.tlpCurVel, "tlpCurVel")
        Me.tlpCurVel.Controls.Add(Me.txtVelKpVI, 7, 0)
        Me.tlpCurVel.Controls.Add(Me.lblCurKp, 0, 0)
        Me.tlpCurVel.Controls.Add(Me.txtCurKp, 1, 0)
        Me.tlpCurVel.Controls.Add(Me.lblCurKi, 2, 0)
        Me.tlpCurVel.Controls.Add(Me.txtVelKpAI, 9, 0)
        Me.tlpCurVel.Controls.Add(Me.lblVelKpAI, 8, 0)
        Me.tlpCurVel.Controls.Add(Me.lblCurKpRFF, 4, 0)
        Me.tlpCurVel.Controls.Add(Me.txtCurKi, 3, 0)
        Me.tlpCurVel.Controls.Add(Me.lblVelKpVI, 6, 0)
        Me.tlpCurVel.Controls.Add(Me.txtCurKpRFF, 5, 0)
        Me.tlpCurVel.ForeColor = System.Drawing.Color.White
        Me.tlpCurVel.Name = "tlpCurVel"
        'txtVelKpVI
        resources.ApplyResources(Me.txtVelKpVI, "txtVelKpVI")
        Me.txtVelKpVI.Name = "txtVelKpVI"
        Me.txtVelKpVI.Tag = "3"
        'lblCurKp
        resources.ApplyResources(Me.lblCurKp, "lblCurKp")
        Me.lblCurKp.Name = "lblCurKp"
        'txtCurKp
        resources.ApplyResources(Me.txtCurKp, "txtCurKp")
        Me.txtCurKp.Name = "txtCurKp"
        Me.txtCurKp.Tag = "0"
        'lblCurKi
        resources.ApplyResources(Me.lblCurKi, "lblCurKi")
        Me.lblCurKi.Name = "lblCurKi"
        'txtVelKpAI
        resources.ApplyResources(Me.txtVelKpAI, "txtVelKpAI")
        Me.txtVelKpAI.Name = "txtVelKpAI"
        Me.txtVelKpAI.Tag = "4"
        'lblVelKpAI
        resources.ApplyResources(Me.lblVelKpAI, "lblVelKpAI")
        Me.lblVelKpAI.Name = "lblVelKpAI"
        'lblCurKpRFF
        resources.ApplyResources(Me.lblCurKpRFF, "lblCurKpRFF")
        Me.lblCurKpRFF.Name = "lblCurKpRFF"
        'txtCurKi
        resources.ApplyResources(Me.txtCurKi, "txtCurKi")
        Me.txtCurKi.Name = "txtCurKi"
        Me.txtCurKi.Tag = "1"
        'lblVelKpVI
        resources.ApplyResources(Me.lblVelKpVI, "lblVelKpVI")
        Me.lblVelKpVI.Name = "lblVelKpVI"
        'txtCurKpRFF
        resources.ApplyResources(Me.txtCurKpRFF, "txtCurKpRFF")
        Me.txtCurKpRFF.Name = "txtCurKpRFF"
        Me.txtCurKpRFF.Tag = "2"
        'tpScript
        Me.tpScript.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpScript.Controls.Add(Me.pnlScript)
        resources.ApplyResources(Me.tpScript, "tpScript")
        Me.tpScript.Name = "tpScript"
        'pnlScript
        Me.pnlScript.Controls.Add(Me.TableLayoutPanel15)
        Me.pnlScript.Controls.Add(Me.TableLayoutPanel14)
        resources.ApplyResources(Me.pnlScript, "pnlScript")
        Me.pnlScript.Name = "pnlScript"
        'TableLayoutPanel15
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.txtStepNumber, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lblStepNumber, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        'txtStepNumber
        resources.ApplyResources(Me.txtStepNumber, "txtStepNumber")
        Me.txtStepNumber.Name = "txtStepNumber"
        Me.txtStepNumber.ReadOnly = True
        'lblStepNumber
        resources.ApplyResources(Me.lblStepNumber, "lblStepNumber")
        Me.lblStepNumber.ForeColor = System.Drawing.Color.White
        Me.lblStepNumber.Name = "lblStepNumber"
        'TableLayoutPanel14
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.btnScriptPause, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnScriptStop, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.btnScriptRun, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        'btnScriptPause
        resources.ApplyResources(Me.btnScriptPause, "btnScriptPause")
        Me.btnScriptPause.Name = "btnScriptPause"
        Me.btnScriptPause.UseVisualStyleBackColor = True
        'btnScriptStop
        resources.ApplyResources(Me.btnScriptStop, "btnScriptStop")
        Me.btnScriptStop.Name = "btnScriptStop"
        Me.btnScriptStop.UseVisualStyleBackColor = True
        'btnScriptRun
        resources.ApplyResources(Me.btnScriptRun, "btnScriptRun")
        Me.btnScriptRun.Name = "btnScriptRun"
        Me.btnScriptRun.UseVisualStyleBackColor = True
        'ToolStrip1
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Gray
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPlot, Me.ToolStripWindow, Me.ToolStripSeparator4, Me.tslScopeStatusKey, Me.tslScopeStatusValue, Me.tspbScopeStatus})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        'ToolStripPlot
        Me.ToolStripPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripPlot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewPlotToolStripMenuItem1, Me.ToolStripSeparator3})
        Me.ToolStripPlot.Image = My.Resources.Resources.NewPlot
        resources.ApplyResources(Me.ToolStripPlot, "ToolStripPlot")
        Me.ToolStripPlot.Name = "ToolStripPlot"
        'NewPlotToolStripMenuItem1
        Me.NewPlotToolStripMenuItem1.Name = "NewPlotToolStripMenuItem1"
        resources.ApplyResources(Me.NewPlotToolStripMenuItem1, "NewPlotToolStripMenuItem1")
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        'ToolStripWindow
        Me.ToolStripWindow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseAllWindowToolStripMenuItem1, Me.HorizontalAlignmentToolStripMenuItem1, Me.VerticalAlignmentToolStripMenuItem1})
        Me.ToolStripWindow.Image = My.Resources.Resources.Windows
        resources.ApplyResources(Me.ToolStripWindow, "ToolStripWindow")
        Me.ToolStripWindow.Name = "ToolStripWindow"
        'CloseAllWindowToolStripMenuItem1
        Me.CloseAllWindowToolStripMenuItem1.Name = "CloseAllWindowToolStripMenuItem1"
        resources.ApplyResources(Me.CloseAllWindowToolStripMenuItem1, "CloseAllWindowToolStripMenuItem1")
        'HorizontalAlignmentToolStripMenuItem1
        Me.HorizontalAlignmentToolStripMenuItem1.Name = "HorizontalAlignmentToolStripMenuItem1"
        resources.ApplyResources(Me.HorizontalAlignmentToolStripMenuItem1, "HorizontalAlignmentToolStripMenuItem1")
        'VerticalAlignmentToolStripMenuItem1
        Me.VerticalAlignmentToolStripMenuItem1.Name = "VerticalAlignmentToolStripMenuItem1"
        resources.ApplyResources(Me.VerticalAlignmentToolStripMenuItem1, "VerticalAlignmentToolStripMenuItem1")
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        'tslScopeStatusKey
        resources.ApplyResources(Me.tslScopeStatusKey, "tslScopeStatusKey")
        Me.tslScopeStatusKey.ForeColor = System.Drawing.Color.White
        Me.tslScopeStatusKey.Name = "tslScopeStatusKey"
        'tslScopeStatusValue
        resources.ApplyResources(Me.tslScopeStatusValue, "tslScopeStatusValue")
        Me.tslScopeStatusValue.ForeColor = System.Drawing.Color.Cyan
        Me.tslScopeStatusValue.LinkColor = System.Drawing.Color.Cyan
        Me.tslScopeStatusValue.Name = "tslScopeStatusValue"
        'tspbScopeStatus
        Me.tspbScopeStatus.BackColor = System.Drawing.Color.Gray
        Me.tspbScopeStatus.Name = "tspbScopeStatus"
        resources.ApplyResources(Me.tspbScopeStatus, "tspbScopeStatus")
        'timerPPmodeDwellTime
        Me.timerPPmodeDwellTime.Interval = 30
        'tspBottom
        Me.tspBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.tspBottom.BackgroundImage = My.Resources.Resources.BottomBar
        resources.ApplyResources(Me.tspBottom, "tspBottom")
        Me.tspBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslDriverKey, Me.tslDriverVal, Me.ToolStripSeparator1, Me.tsbMSKey, Me.tslMSVal, Me.ToolStripSeparator2, Me.tsbErrorCodeKey, Me.tslErrorCodeVal, Me.tsbClearFault, Me.ToolStripSeparator7, Me.tsbLog, Me.tslLinkCpc, Me.tsbBootLoader})
        Me.tspBottom.Name = "tspBottom"
        Me.tspBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        'tslDriverKey
        Me.tslDriverKey.BackColor = System.Drawing.Color.Transparent
        Me.tslDriverKey.DoubleClickEnabled = True
        resources.ApplyResources(Me.tslDriverKey, "tslDriverKey")
        Me.tslDriverKey.ForeColor = System.Drawing.Color.White
        Me.tslDriverKey.Name = "tslDriverKey"
        'tslDriverVal
        Me.tslDriverVal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tslDriverVal, "tslDriverVal")
        Me.tslDriverVal.ForeColor = System.Drawing.Color.Red
        Me.tslDriverVal.Name = "tslDriverVal"
        'ToolStripSeparator1
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        'tsbMSKey
        Me.tsbMSKey.BackColor = System.Drawing.Color.Transparent
        Me.tsbMSKey.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbMSKey, "tsbMSKey")
        Me.tsbMSKey.ForeColor = System.Drawing.Color.White
        Me.tsbMSKey.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tsbMSKey.Name = "tsbMSKey"
        Me.tsbMSKey.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        'tslMSVal
        Me.tslMSVal.BackColor = System.Drawing.Color.Transparent
        Me.tslMSVal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tslMSVal, "tslMSVal")
        Me.tslMSVal.ForeColor = System.Drawing.Color.Lime
        Me.tslMSVal.Name = "tslMSVal"
        'ToolStripSeparator2
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSeparator2.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        'tsbErrorCodeKey
        Me.tsbErrorCodeKey.BackColor = System.Drawing.Color.Transparent
        Me.tsbErrorCodeKey.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbErrorCodeKey, "tsbErrorCodeKey")
        Me.tsbErrorCodeKey.ForeColor = System.Drawing.Color.White
        Me.tsbErrorCodeKey.Name = "tsbErrorCodeKey"
        'tslErrorCodeVal
        Me.tslErrorCodeVal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tslErrorCodeVal, "tslErrorCodeVal")
        Me.tslErrorCodeVal.ForeColor = System.Drawing.Color.Aqua
        Me.tslErrorCodeVal.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tslErrorCodeVal.Name = "tslErrorCodeVal"
        'tsbClearFault
        Me.tsbClearFault.BackColor = System.Drawing.Color.Transparent
        Me.tsbClearFault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbClearFault, "tsbClearFault")
        Me.tsbClearFault.ForeColor = System.Drawing.Color.OrangeRed
        Me.tsbClearFault.Name = "tsbClearFault"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        'tsbLog
        Me.tsbLog.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbLog.BackColor = System.Drawing.Color.Transparent
        Me.tsbLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbLog, "tsbLog")
        Me.tsbLog.ForeColor = System.Drawing.Color.White
        Me.tsbLog.Name = "tsbLog"
        'tslLinkCpc
        Me.tslLinkCpc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tslLinkCpc, "tslLinkCpc")
        Me.tslLinkCpc.IsLink = True
        Me.tslLinkCpc.LinkColor = System.Drawing.Color.Aqua
        Me.tslLinkCpc.Name = "tslLinkCpc"
        Me.tslLinkCpc.VisitedLinkColor = System.Drawing.Color.Fuchsia
        'tsbBootLoader
        Me.tsbBootLoader.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbBootLoader.BackColor = System.Drawing.Color.Transparent
        Me.tsbBootLoader.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbBootLoader, "tsbBootLoader")
        Me.tsbBootLoader.ForeColor = System.Drawing.Color.White
        Me.tsbBootLoader.Name = "tsbBootLoader"
        'Scope
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tspBottom)
        Me.Name = "Scope"
        Me.Panel1.ResumeLayout(False)
        Me.tceScope.ResumeLayout(False)
        Me.tpScopeSetting.ResumeLayout(False)
        Me.tpScopeSetting.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.tlpMiddle.ResumeLayout(False)
        Me.tlpMiddle.PerformLayout()
        CType(Me.tbPreTrigger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.tlpScope.ResumeLayout(False)
        Me.tlpScope.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tpTrialRun.ResumeLayout(False)
        Me.pnlMotor.ResumeLayout(False)
        Me.gbPPRepeat.ResumeLayout(False)
        Me.gbPPRepeat.PerformLayout()
        Me.gbPPMoveRelative.ResumeLayout(False)
        Me.gbPPMoveRelative.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tlpController.ResumeLayout(False)
        Me.tlpController.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.gbPPMoveAbsolute.ResumeLayout(False)
        Me.gbPPMoveAbsolute.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tceControlPanel.ResumeLayout(False)
        Me.tpDirectPosition.ResumeLayout(False)
        Me.tlpDP.ResumeLayout(False)
        Me.tlpDP.PerformLayout()
        Me.tpDirectVelocity.ResumeLayout(False)
        Me.tlpDV.ResumeLayout(False)
        Me.tlpDV.PerformLayout()
        Me.tpDirectCurrent.ResumeLayout(False)
        Me.tlpDC.ResumeLayout(False)
        Me.tlpDC.PerformLayout()
        Me.tpProfilePosition.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.tpProfileVelocity.ResumeLayout(False)
        Me.tlpPVLayout.ResumeLayout(False)
        Me.tlpPVLayout.PerformLayout()
        Me.tpProfileCurrent.ResumeLayout(False)
        Me.tlpPCLayout.ResumeLayout(False)
        Me.tlpPCLayout.PerformLayout()
        Me.tpGain.ResumeLayout(False)
        Me.tpGain.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpGainPosition.ResumeLayout(False)
        Me.tlpGainPosition.PerformLayout()
        Me.tlpGainVelocity.ResumeLayout(False)
        Me.tlpGainVelocity.PerformLayout()
        Me.tlpCurVel.ResumeLayout(False)
        Me.tlpCurVel.PerformLayout()
        Me.tpScript.ResumeLayout(False)
        Me.pnlScript.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tspBottom.ResumeLayout(False)
        Me.tspBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
